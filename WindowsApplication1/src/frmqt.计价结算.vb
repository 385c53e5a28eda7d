' Prices items, keeps running totals and runs checkout for the retail counter form. Option Compare
' Text makes every string "=" in this file case-insensitive, including the item, colour and size
' matches. Get_Ls_DjANDZk takes the base price and discount, clamps the discount, and lets a
' promotion price and then a member price replace it when their price times discount is no higher.
' JE_Row_Chg rebuilds all footer totals from the grid after any row change. A checkout button goes
' through Start_JS to JYWC, which runs Check_Save, saves through Save_Lsdj, notifies the WeChat
' member-card hooks and clears the form.
Option Compare Text

Imports WindowsApplication1.WxPayAPI
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyVal

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form


    '获取零售价、零售折扣（包含促销）
    '2020.01.09 检查是否满足促销要求
    '2020.01.11 添加检查和会员管控商品一样的零售价、折扣是否满足会员的最低零售折扣
    '2020.03.20 修改更改单价的时候必须满足当前商品的【零售价 * 当前商品的最低零售折扣】要求，否则更改失败
    Private Sub Get_Ls_DjANDZk(ByVal spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal SL As Decimal, ByRef Ret_DJ As Decimal, ByRef Ret_ZK As Decimal, ByVal QTLS_chgdj As Integer)
        Dim Cx_Lsj As Decimal = -1               '促销零售价
        Dim Cx_Zk As Decimal = -1                '促销零售折扣
        Dim Hy_Lsj As Decimal = -1                '会员零售价
        Dim Hy_Zk As Decimal = -1               '会员零售折扣
        Dim lsj As Decimal = -1                '零售价
        Dim zk As Decimal = -1                '零售折扣
        Dim ZDLSZK As Decimal = -1
        Dim Get_Lsj As Decimal = -1
        Dim Get_Zk As Decimal = -1

        Dim Ret_Zhdjlb As String = ""

        Dim Rate_Zk As Decimal, New_DJ As Decimal, WL_Str As String

        Try
            ' The base retail price and discount (lsj, zk) are the floor for the later
            ' comparisons; the Hy_Lsj value read here is replaced if a member price is found
            ' below.
            SP.SP_Read_LsjAndLszk(spbh, OC_Curr_StoreName, lsj, zk, Ret_Zhdjlb, Hy_Lsj)
            ZDLSZK = SP.SP_Read_Val(spbh, "最低零售折扣")
            Rate_Zk = 1
            ' The discount is capped at the rate typed in txtjyzk and then raised to the minimum
            ' retail discount, so the floor wins when both apply: zk 0.9, txtjyzk 0.8 and ZDLSZK
            ' 0.85 give 0.85.
            If IsNumeric(txtjyzk.Text) = True Then
                Rate_Zk = CDec(txtjyzk.Text)
            End If
            If zk > Rate_Zk Then zk = Rate_Zk
            If zk < ZDLSZK Then zk = ZDLSZK

            Ret_DJ = lsj : Ret_ZK = zk

            '按照获取的商品零售价、折扣，判断是否有促销，有促销则获取促销的零售价、折扣
            If MyCx.Mdl_促销.CX_get_sp_djAndZk(spbh, Ys, Cm, OC_Curr_StoreName, lbhykh.Text, SL, Get_Lsj, Get_Zk) = True Then
                Cx_Lsj = Get_Lsj : Cx_Zk = Get_Zk
                If Cx_Zk < ZDLSZK Then Cx_Zk = ZDLSZK
                ' Offers are compared by effective price (price times discount), and a tie goes to
                ' the promotion: base 100 at 0.9 is 90, so a promotion of 80 at 1 replaces it.
                If Cx_Lsj * Cx_Zk <= Ret_DJ * Ret_ZK Then
                    Ret_DJ = Cx_Lsj : Ret_ZK = Cx_Zk
                End If
            End If
            '按照已有的商品及折扣，判断是否有会员，会员有最低零售折扣，则获取会员的零售价、折扣
            If hy.Get_Sp_Hy_DjAndZk(spbh, cmbck.Text, lbhykh.Text, Get_Lsj, Get_Zk) = True Then
                Hy_Lsj = Get_Lsj : Hy_Zk = Get_Zk
                If Hy_Zk < ZDLSZK Then Hy_Zk = ZDLSZK
                ' The member offer is compared against whichever offer won so far, so it must beat
                ' or equal both the base and the promotion.
                If Hy_Lsj * Hy_Zk <= Ret_DJ * Ret_ZK Then
                    Ret_DJ = Hy_Lsj : Ret_ZK = Hy_Zk
                End If
            End If
            '所有的检查完后，上面都判断完了，如果允许更改单价，则在计算后的单价上进行更改
            If QTLS_chgdj = 1 Then

                '修改，当前零售价是已修改的零售价或是零售价，当前零售折扣为商品最低零售折扣
                WL_Str = InputBox("请录入【" & spbh & "】新的单价:", "更改单价", Ret_DJ.ToString(LOA_Str_dj_xsd))
                ' Cancelling the input box gives a non-numeric string, so the computed price stays
                ' in Ret_DJ.
                If IsNumeric(WL_Str) = False Then Exit Sub
                New_DJ = CDec(WL_Str)
                ' The lower limit uses the base price, not the winning offer: lsj 200 with ZDLSZK
                ' 0.5 rejects anything under 100. Ret_ZK is left as computed.
                If New_DJ < lsj * ZDLSZK Then
                    MessageBox.Show("您录入的单价低于设置的最小零售价【零售价*最低零售折扣】，更改失败！") : Exit Sub
                End If
                If New_DJ > OC_Max_Val Then MessageBox.Show("录入的单价值太大了") : Exit Sub
                Ret_DJ = New_DJ
            End If
        Catch ex As Exception
            ' On an exception Ret_DJ and Ret_ZK keep whatever had been assigned before the
            ' failure.
            MessageBox.Show("计算销售单价、折扣失败！" & vbCrLf & ex.Message) : Exit Sub
        End Try

    End Sub

    '根据传入的商品编号和颜色及尺码，在表格中获取当前商品的数量
    Private Function Get_Sp_Dgv_hjSL(ByVal Spbh As String, ByVal Ys As String, ByVal Cm As String) As Decimal
        Dim Row As DataGridViewRow
        Dim Sp_SL As Decimal
        Console.WriteLine("Get_Sp_Dgv_hjSL_s:" & Now.ToString & "," & Now.Millisecond)
        Sp_SL = 0
        For Each Row In DGV.Rows
            ' Sums the quantity of every row with the same item, colour and size.
            ' Check_Sp_KCSL_Simp uses this so that repeated rows count against stock together.
            If Row.Cells("商品编号").Value.ToString = Spbh And Row.Cells("颜色").Value.ToString = Ys And Row.Cells("尺码").Value.ToString = Cm Then
                Sp_SL = Sp_SL + Row.Cells("数量").Value
            End If
        Next
        Console.WriteLine("Get_Sp_Dgv_hjSL_e:" & Now.ToString & "," & Now.Millisecond)

        Get_Sp_Dgv_hjSL = Sp_SL
    End Function
    '优化:新的更改某一行的数据当表体发生改变时，重新计算总数量、总金额，整理表格中的数据格式
    '当前正在处理某一个商品时的发生改变的数量或金额是从什么值改变而来
    Public Sub JE_Row_Chg(ByVal Row_Proc As Integer, Optional ByVal dr As DataGridViewRow = Nothing, Optional ByVal Sousl As Decimal = 0, Optional ByVal Souje As Decimal = 0)
        Dim Ghsl As Decimal
        Class_Dgv.DgvRow_Row_Set_Color(dr, "数量")
        Dim Row_JE As Decimal : Row_JE = 0
        Dim row_sl As Decimal : row_sl = 0

        Dim OC_Fdsp_Hjje As Decimal

        Dim hjje_sou As Decimal : hjje_sou = 0
        If IsNumeric(txthjje_sou.Text) = True Then hjje_sou = CDec(txthjje_sou.Text)

        Dim hjSL As Decimal : hjSL = 0
        If IsNumeric(txthjsl.Text) Then hjSL = CDec(txthjsl.Text)

        '计算当前处理数据行的值，带到比例方法中，重新整理格式
        Select Case Row_Proc
            Case 1
                '未更改，金额文本框中的值改变了
                dr.Cells("金额").Value = MyDJ.Mdl_金额_收款单_付款单.je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_JE = CDec(dr.Cells("金额").FormattedValue)
                row_sl = CDec(dr.Cells("数量").FormattedValue)
                txthjje_sou.Text = (hjje_sou + Row_JE).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjSL + row_sl).ToString(OC_format_Num)
            Case 3
                '未更改，数量文本框值改变，及增加数据
                dr.Cells("金额").Value = MyDJ.Mdl_金额_收款单_付款单.je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_JE = CDec(dr.Cells("金额").FormattedValue)
                row_sl = CDec(dr.Cells("数量").FormattedValue)
                txthjje_sou.Text = (hjje_sou - Souje + Row_JE).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjSL - Sousl + row_sl).ToString(OC_format_Num)
            Case 2
                '金额更改了
                dr.Cells("金额").Value = MyDJ.Mdl_金额_收款单_付款单.je_to_zero(CDec(dr.Cells("金额").FormattedValue))
                Row_JE = CDec(dr.Cells("金额").FormattedValue)
                row_sl = CDec(dr.Cells("数量").FormattedValue)
                txthjje_sou.Text = (hjje_sou - Row_JE).ToString(LOA_Str_dj_xsd)
                txthjsl.Text = (hjSL - row_sl).ToString(OC_format_Num)
            Case 4
                txthjje.Text = "0"
                txthjje_sou.Text = 0.ToString(LOA_Str_dj_xsd)
                txthjsl.Text = 0.ToString(OC_format_Num)
                txthjspzl.Text = "0"
                txthjLsjje.Text = "0"
                txthjyhje.Text = "0"
        End Select
        txthjje.Text = MyDJ.Mdl_金额_收款单_付款单.qtjelj_je_xs(CDec(txthjje_sou.Text))
        '表格中计算所有的值，以防止循环表格时的错乱，总数量、总金额使用现算

        Dim ysj_double As Decimal : ysj_double = 0
        If IsNumeric(txthjje.Text) = True Then ysj_double = CDec(txthjje.Text)
        Dim SPBH_ARR() As String, SPBH_GS As Decimal

        ' Slots are used from index 1 up to the distinct count, so Count+1 elements (index 0
        ' unused) always suffice.
        ReDim SPBH_ARR(DGV.Rows.Count)

        Dim row_ls, row_lsje, row_fdje, hjJE As Decimal

        SPBH_GS = 0
        Dim flag_cx_jyzk As Boolean
        hjJE = 0
        Dim Row_Hh As Integer, fdl_dgv As Decimal
        For Each r1 As DataGridViewRow In DGV.Rows
            ' For case 2 the row being removed is left out of every rebuilt total.
            If Row_Proc = 2 AndAlso (r1.Index = dr.Index) Then
                '正在处理的行，不再累加数据（因为在修改值之前已经作了处理）
            Else
                '无论更改的什么，所有临时值需要重新计算
                row_sl = CDec(r1.Cells("数量").FormattedValue)
                Row_JE = CDec(r1.Cells("金额").FormattedValue)
                row_ls = CDec(r1.Cells("零售价").FormattedValue)
                hjJE = hjJE + r1.Cells("金额").FormattedValue
                ' Only rebate items add to the rebate amount: a row of 50 at rate 0.1 adds 5.
                ' Other rows use rate 0 and add nothing.
                If r1.Cells("返点商品").Value = True Then
                    fdl_dgv = CDec(r1.Cells("返点率").Value)
                    OC_Fdsp_Hjje = OC_Fdsp_Hjje + Row_JE
                Else
                    fdl_dgv = 0
                End If
                Ghsl = Ghsl + row_sl
                row_lsje = row_lsje + row_sl * row_ls
                row_fdje = row_fdje + Row_JE * fdl_dgv
                flag_cx_jyzk = False
                ' Linear search of the codes collected so far; a code is appended only when not
                ' found, so SPBH_GS ends as the number of distinct item codes regardless of colour
                ' or size.
                For Row_Hh = 1 To CInt(SPBH_GS)
                    If (SPBH_ARR(Row_Hh) = r1.Cells("商品编号").Value.ToString) Then
                        flag_cx_jyzk = True : Exit For
                    End If
                Next
                If flag_cx_jyzk = False Then
                    SPBH_GS = SPBH_GS + 1 : SPBH_ARR(CInt(SPBH_GS)) = r1.Cells("商品编号").Value.ToString
                End If
            End If
        Next
        txthjje_sou.Text = hjJE
        txthjje.Text = MyDJ.Mdl_金额_收款单_付款单.qtjelj_je_xs(CDec(txthjje_sou.Text))

        txthjLsjje.Text = row_lsje.ToString(LOA_Str_dj_xsd)                     '零售价金额
        txthjfdje.Text = row_fdje.ToString(LOA_Str_dj_xsd)                      '参与返点的返点金额
        txthjfdsphjje.Text = OC_Fdsp_Hjje.ToString(LOA_Str_dj_xsd)              '返点商品合计金额
        txthjspzl.Text = SPBH_GS.ToString(OC_format_Num)                        '不重复的商品种类
        ' Discount amount is retail-value total minus payable: 300 at retail with 270 payable
        ' shows 30.
        txthjyhje.Text = (row_lsje - ysj_double).ToString(LOA_Str_dj_xsd)       '优惠金额
        txthjsl.Text = Ghsl.ToString(OC_format_Num)
        Set_Color_Style(True)

        disp_pic2()
    End Sub

    Private Sub btnqxjy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnqxjy.Click, mnuqxjy.Click
        Dim FRM As frmenter
        ' Without the permission, a frmenter dialog must return OK before cancelling proceeds.
        If OC_Check_Ygqx("零售_取消交易", False, "") = False Then
            FRM = New frmenter("零售_取消交易")
            If FRM.ShowDialog <> Windows.Forms.DialogResult.OK Then txtbhtm.Focus() : Exit Sub
        End If
        ' Confirmation is asked only when there are rows to lose.
        If DGV.Rows.Count > 0 Then
            If MessageBox.Show("您确认要取消当前录入的内容吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then txtbhtm.Focus() : Exit Sub
        End If
        Clear_Val(False)
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-取消交易")
        txtbhtm.Focus()
    End Sub

    Private Sub BtnJs_cash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnJs_Cash.Click
        Try
            ' Disabling the button while Start_JS runs blocks a second click, and Finally
            ' re-enables it even if an exception escapes.
            BtnJs_Cash.Enabled = False
            Start_JS()
        Catch ex As Exception
        Finally
            BtnJs_Cash.Enabled = True
        End Try

    End Sub

    Private Sub MnuJs_Cash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuJs_Cash.Click
        Try
            ' Same guard as the checkout button, applied to the menu item.
            MnuJs_Cash.Enabled = False
            Start_JS()
        Catch ex As Exception

        Finally
            MnuJs_Cash.Enabled = True
        End Try

    End Sub

    Private Sub Start_JS()
        Try
            ' Type 1 is an ordinary sale: checks run, then the form is cleared after saving.
            JYWC(1)
            txtbhtm.Focus()
        Catch ex As Exception
            MessageBox.Show("结算失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    '结算完成处理过程,
    '在零售处理的时候，可对指定的单据退货，以把原单据中的商品明细读取出来
    Private Function JYWC(JS_Type As Integer, Optional SouDjbh As String = "") As String
        Dim DjBH As String
        Dim Zsdjq As String
        ' Returns "" when nothing was saved; callers treat "" as failure.
        If DGV.Rows.Count = 0 Then JYWC = "" : Exit Function

        ' Called with "before" here and "after" once the sale is saved, around the save.
        WindowsApplication1.WxPayAPI.WxPayApi.WxHyk_Read_Hylb_AND_JF(lbhykh.Text, "before")

        '显示前显示单价的总金额
        MyDevice.Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)

        DjBH = ""
        Select Case JS_Type
            Case 2
                '不用保存前方法检查三条的
            Case Else
                ' Type 2 skips Check_Save; every other type must pass it.
                If Check_Save() = False Then JYWC = "" : Exit Function
        End Select
        '2019.12.06 检查有没有退货的商品，是否赠过代金券，如是，就对用户进行提示，如继续退货，则往退货记录表中写一条赠过代金券的记录，记录代金券的编号
        '修改为在保存零售单时进行，因为后期用户可能会修改录入退货数量
        Zsdjq = CLdjj.Zjhd_Get_Lsd_Jinfo_To_Prn(SouDjbh)
        '退货时，如果有赠送过代金券，则提示
        If Zsdjq <> "" Then
            If MessageBox.Show("注意:单据【" & SouDjbh & "】有过赠送代金券，您确认要继续退货吗？" & vbCrLf & vbCrLf & Zsdjq, "退货", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                JYWC = "" : Exit Function
            End If
        End If
        DjBH = Save_Lsdj(JS_Type, SouDjbh)

        ' Blanking the salesperson makes Check_Save prompt again on the next attempt when
        ' salespeople are required.
        If DjBH = "" Then cmbywy.Text = "" : JYWC = "" : Exit Function
        Sysrec_Add(Now, OC_Curr_Gh, "前台零售-交易完成，零售单号:" & DjBH & ",合计金额:" & txthjje.Text)

        WindowsApplication1.WxPayAPI.WxPayApi.WxHyk_Read_Hylb_AND_JF(lbhykh.Text, "after")
        ' For a return the amount passed is negated.
        WindowsApplication1.WxPayAPI.WxPayApi.Wxhyk_Wxzf_JYWC_proc(lbhykh.Text, CDec(txthjje.Text) * IIf(TH_Flag = False, 1, -1))


        Select Case JS_Type
            ' Types 2 and 3 leave the form contents in place and hand back the document number.
            Case 2, 3
                JYWC = DjBH
            Case Else

                Clear_Val(False)
                '2019.11.22 QTLS_ZL_input_str 存在的话，结算自动保存完成后，把它放回录入框中，以供后续打印小票使用
                If QTLS_ZL_input_str <> "" Then
                    txtbhtm.Text = QTLS_ZL_input_str
                    txtbhtm.Select(txtbhtm.Text.Length, 0)
                    QTLS_ZL_input_str = ""
                End If
                JYWC = DjBH

        End Select
    End Function

    '零售单保存前的检查
    Private Function Check_Save() As Boolean
        Dim Row As DataGridViewRow
        Dim Ret_Str() As String

        ' Stops unless the warehouse name passes Check_CMB_samp_strval.
        If Check_CMB_samp_strval(cmbck, cmbck.Text) = False Then MessageBox.Show("当前仓库名称不正确，请重新选择！") : Return False

        ' When salespeople are required and none is chosen, the user picks from this store's
        ' staff. Cancelling or an empty list blocks saving.
        If LOA_Int_QTLS_useywy = 1 And cmbywy.Text = "" Then
            '查询所有的员工
            Ret_Str = Get_StoreName_All_Gh(OC_Curr_StoreName, False)
            If Ret_Str Is Nothing Then Return False
            '弹出窗体选员工
            cmbywy.Text = Selct_btn_info_RetMC(Ret_Str, "选择业务员", "")
            If cmbywy.Text = "" Then Return False
        End If
        '检查是不是会员限售的商品
        If lbhykh.Text <> "" Then

            ' For members with purchase restrictions every row is checked, and the first
            ' disallowed item stops the save.
            If hy.Is_Xgsp_Flag(lbhykh.Text) = True Then
                For Each Row In DGV.Rows
                    If hy.Check_Xgsp_spbh(lbhykh.Text, Row.Cells("商品编号").Value.ToString) = False Then
                        MessageBox.Show("会员限购，商品:" & Row.Cells("商品编号").Value.ToString & " 不可销售！") : Return False
                    End If
                Next
            End If
        End If

        Check_Save = True
    End Function


    '进行库存不足检查
    Private Function Check_Sp_KCSL_All() As Boolean
        Dim bl As Boolean
        Dim Spbh_Gs, ii, jj As Integer
        Dim Kc_SP As Class_SP
        ' Returns skip the stock check entirely.
        If TH_Flag = True Then Return True

        Spbh_Gs = -1
        bl = False

        ' Merges rows into the form-level Check_Kcsl_* arrays keyed by item, colour and size: rows
        ' of 2 and 3 for the same key become one entry of 5. Keys are unique, so at most one entry
        ' matches per row.
        For i = 0 To DGV.Rows.Count - 1
            '循环销售表中的数据，新增的放在放在数组中，已有的在数据中增加销售数量
            bl = False
            For ii = 0 To Spbh_Gs
                If Check_Kcsl_SPBH(ii) = DGV.Rows(i).Cells("商品编号").Value And Check_Kcsl_Ys(ii) = DGV.Rows(i).Cells("颜色").Value And Check_Kcsl_Cm(ii) = DGV.Rows(i).Cells("尺码").Value Then
                    bl = True : Check_Kcsl_SL(ii) = Check_Kcsl_SL(ii) + DGV.Rows(i).Cells("数量").Value
                End If
            Next
            If bl = False Then
                Spbh_Gs = Spbh_Gs + 1
                ReDim Preserve Check_Kcsl_SPBH(Spbh_Gs) : ReDim Preserve Check_Kcsl_Ys(Spbh_Gs) : ReDim Preserve Check_Kcsl_Cm(Spbh_Gs) : ReDim Preserve Check_Kcsl_SL(Spbh_Gs)
                Check_Kcsl_SPBH(Spbh_Gs) = DGV.Rows(i).Cells("商品编号").Value : Check_Kcsl_Ys(Spbh_Gs) = DGV.Rows(i).Cells("颜色").Value : Check_Kcsl_Cm(Spbh_Gs) = DGV.Rows(i).Cells("尺码").Value
                Check_Kcsl_SL(Spbh_Gs) = DGV.Rows(i).Cells("数量").Value
            End If
        Next

        '判断是不是退货，不是退货，需要把数量取反
        If TH_Flag = False Then
            For jj = 0 To Spbh_Gs
                ' Quantities become negative stock changes: 5 sold is checked as -5.
                Check_Kcsl_SL(jj) = Check_Kcsl_SL(jj) * (-1)
            Next
        End If
        '========2019.06.16添加，当前台销售多行是同一种商品时，数量合计就会超过实际库存，导致没有库存无法销售问题，还需处理特殊异常情况是零售价字段处有空格，导致默认两行的问题
        Kc_SP = New Class_SP

        '检查库存
        If Kc_SP.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, cmbck.Text) = False Then Return False
        Check_Sp_KCSL_All = True
    End Function

    '单个商品的数量库存是否不够用
    Private Function Check_Sp_KCSL_Simp(ByVal spbh As String, ByVal Ys As String, ByVal Cm As String, ByVal SL As Decimal) As Boolean
        Dim hzsl As Decimal

        '如果为退货，不进行库存数量检查
        If TH_Flag = True Then Return True

        '先计算DGV中的已有的此商品的数量
        hzsl = Get_Sp_Dgv_hjSL(spbh, Ys, Cm)
        ' Adds what the grid already holds: 2 in the grid plus 1 new is checked as -3.
        SL = SL + hzsl

        If TH_Flag = False Then SL = SL * (-1)

        '检查库存
        If SP.SPKC_Check_FKC({spbh}, {Ys}, {Cm}, {SL}, cmbck.Text) = False Then Return False
        Check_Sp_KCSL_Simp = True
    End Function

    '零售结算完成后，判断用户所使用的代金券是否超过了用户能用的000代金券的上限值
    Private Function Check_Djj_jsje(ByVal f As frmqt_jywc) As Boolean
        Dim ii As Integer, Max_000_Jsje As Decimal
        For ii = 0 To f.Qtjs.GetUpperBound(0)
            ' Each non-zero voucher line's code (in hykh) is checked against the most it may
            ' settle for the current items: a maximum of 50 rejects a voucher line of 60.
            If f.Qtjs(ii).name = "代金券" And f.Qtjs(ii).je <> 0 Then
                Max_000_Jsje = CLdjj.Get_Qt_Dgv_Allow_Jsje(Me, f.Qtjs(ii).hykh)
                If Max_000_Jsje < f.Qtjs(ii).je Then
                    MessageBox.Show("券:【" & f.Qtjs(ii).hykh & "】 允许对当前交易商品结算的最大金额是:" & Max_000_Jsje.ToString(LOA_Str_dj_xsd) & " ！") : Return False

                End If
            End If
        Next
        Return True
    End Function


End Class
