' Covers the member-card, row-deletion and whole-order-amount actions of a retail sale grid. It
' decides whether to open the cash drawer from the payment methods, computes member points, and
' reprices rows when the member card changes. It also deletes rows, undoes activity pricing on
' rows that shared a deleted row's activity, and lowers the order total within a configured limit.
' Each row change is reported to JE_Row_Chg and usually followed by Check_HD to re-evaluate
' activities. Option Compare Text makes every string = and <> here case-insensitive, including
' card numbers, payment names and activity names.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDevice
Imports WindowsApplication1.MyHD
Imports WindowsApplication1.MyCx
Imports WindowsApplication1.MyYgxx

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form


    Private Function JS_opencash(ByVal jsfs() As frmqt_jywc.QtJs_struc) As Boolean
        '该函数主要用于计算当前交易中打开钱箱的方式
        '返回 ：True,需要打开钱箱
        Dim I As Integer
        Dim Open_flag As Boolean
        ' With the drawer disabled nothing opens. In the old mode (no payment-specific setting)
        ' the drawer opens on every call, even when jsfs is Nothing. Returns True only when
        ' OPEN_CASH was called.
        If LOC_Int_useqx = 0 Then Return False
        If LOC_Int_Qtls_Jsfs_OpenCash_Use = 0 Then '如果没有特别设置时,使用老方式
            Call Mdl_硬件接口.OPEN_CASH("", "")
            Return True
        End If

        If IsNothing(jsfs) = True Then Return False

        Open_flag = False
        ' The drawer opens if any payment line's name equals one of the three configured names. A
        ' blank configured name is ignored, so an unnamed payment line never matches it.
        For I = 0 To jsfs.GetUpperBound(0)
            If jsfs(I).name = LOC_Str_Qtls_Jsfs_OpenCash_1 And LOC_Str_Qtls_Jsfs_OpenCash_1 <> "" Then
                Open_flag = True
                Exit For
            End If
            If jsfs(I).name = LOC_Str_Qtls_Jsfs_OpenCash_2 And LOC_Str_Qtls_Jsfs_OpenCash_2 <> "" Then
                Open_flag = True
                Exit For
            End If
            If jsfs(I).name = LOC_Str_Qtls_Jsfs_OpenCash_3 And LOC_Str_Qtls_Jsfs_OpenCash_3 <> "" Then
                Open_flag = True
                Exit For
            End If
        Next

        If Open_flag = True Then
            Call Mdl_硬件接口.OPEN_CASH("", "")
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Comput_spjf(ByVal Use_Hyjs_hjje As Decimal) As Decimal
        Dim Row As DataGridViewRow
        Dim jf_hj As Decimal = 0
        Dim jfbl_hy As Decimal = 0
        Dim iszk_mx As Boolean = False
        Dim bs As Decimal = 0
        Dim spje As Decimal = 0
        Dim spbh As String = ""
        Dim spjf As Decimal = 0
        ' Each row first passes the exclusion rules. It then contributes its amount only if it is
        ' flagged as a points item; non-flagged rows still reach the per-item and per-customer
        ' cases, but with zero.
        For Each Row In DGV.Rows
            iszk_mx = OC_DbFiledVal_Ret_BooleanVal(Row.Cells("积分商品").Value)
            bs = Row.Cells("数量").Value '先得到数量
            spje = Row.Cells("金额").Value '再得到商品金额
            spbh = Row.Cells("商品编号").Value
            If LOA_Int_JF_Tjsp_Nojf = 1 And Row.Cells("特价商品").Value = True Then
                '不积分 And 促销 
                Continue For
            End If
            ' LOA_Int_JF_Zksp_Nojf guards two rules: any discount other than 1 excludes the row,
            ' and so does a selling price below retail. Example: unit price 100 × discount 0.9 =
            ' 90 < retail 100, so the row earns nothing.
            If LOA_Int_JF_Zksp_Nojf = 1 And (Row.Cells("折扣").Value <> 1) Then
                '不积分 And 折扣<>1
                Continue For
            End If
            If LOA_Int_JF_Zksp_Nojf = 1 Then '不积分活动时商品
                If Row.Cells("单价").Value * Row.Cells("折扣").Value < Row.Cells("零售价").Value Then '商品价格低于零售价的商品不积分
                    Continue For
                End If
            End If

            Select Case LOA_Sng_hyjf_Hsmode
                ' Mode 0 only accumulates amounts here; conversion to points happens once after
                ' the loop.
                Case 0 '按照整单金额能获得的积分数
                    If iszk_mx = True Then
                        jf_hj += spje
                    End If
                ' Per-item mode: each row's amount is divided by that item's own ratio. Example:
                ' amount 95, ratio 10 gives 9.5 points. A ratio of 0 or below yields no points for
                ' the row.
                Case -1 '按照每个商品计算积分
                    If iszk_mx = True Then
                        jf_hj = spje
                    Else
                        jf_hj = 0
                    End If
                    jfbl_hy = hy.Get_jfbl_spbh(spbh)
                    If jfbl_hy > 0 Then
                        spjf = spjf + (jf_hj / jfbl_hy)
                    End If
                ' Per-customer mode uses one ratio for the current card but still sums row by row,
                ' so the result matches dividing the total eligible amount once.
                Case 1 '按照每个顾客计算积分
                    If iszk_mx = True Then
                        jf_hj = spje
                    Else
                        jf_hj = 0
                    End If
                    jfbl_hy = hy.Get_jfbl_hykh(lbhykh.Text)
                    If jfbl_hy > 0 Then
                        spjf = spjf + (jf_hj / jfbl_hy)
                    End If
                Case Else
            End Select
        Next


        ' Mode 0 example: eligible amounts 200 + 100 = 300. When member-balance payments earn
        ' nothing, Use_Hyjs_hjje 50 is removed, giving 250. Divided by a configured amount of 10,
        ' that gives 25 points.
        Select Case LOA_Sng_hyjf_Hsmode
            Case 0 'hjje
                If LOA_Int_JF_hyjs_Nojf = 1 Then
                    jf_hj = jf_hj - Use_Hyjs_hjje
                End If
                spjf = jf_hj / CSng(LOA_Sng_hyjf_Hsmode_0_je)
            Case Else
        End Select

        ' Fix truncates toward zero, so 9.5 points become 9 for single-purchase accounting.
        If LOA_Str_hy_jffs = "单次消费" Then
            spjf = Fix(spjf)
        End If
        Return spjf
    End Function

    ''' <summary>
    ''' Shared by the button, the menu item and a double-click on the card label; the dialog opens
    ''' pre-filled with the current card.
    ''' </summary>
    Private Sub btnhyk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhyk.Click, MnuHyk.Click, lbhykh.DoubleClick
        Dim Row As DataGridViewRow
        Dim frmtemp As New frmhyxx_GetHykh(True, "消费", False, True)

        frmtemp.txthykh.Text = lbhykh.Text
        If frmtemp.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Runs before Input_HY. A cleared card resets every row, including activity rows that
            ' the recompute skips, to retail price and discount.
            If frmtemp.txthykh.Text = "" Then
                For Each Row In DGV.Rows
                    Row.Cells("活动名称").Value = ""
                    Row.Cells("活动类型").Value = ""
                    Dim SmpRow As Integer
                    Dim Old_bs As Decimal
                    Dim Old_je As Decimal
                    ' Quantity and amount are captured before the cells are overwritten, so
                    ' JE_Row_Chg receives the old values to adjust totals against.
                    Old_bs = Row.Cells("数量").Value
                    Old_je = Row.Cells("金额").Value
                    Row.Cells("折扣").Value = Row.Cells("零售折扣").Value
                    Row.Cells("单价").Value = Row.Cells("零售价").Value
                    Row.Cells("金额").Value = Mdl_金额_收款单_付款单.je_to_zero(Row.Cells("单价").Value * Row.Cells("数量").Value * Row.Cells("折扣").Value)
                    SmpRow = DGV.CurrentRow.Index
                    Call JE_Row_Chg(3, Row, Old_bs, Old_je)
                Next
            End If

            ' Input_HY reprices only if the card text actually changed. When the card was already
            ' empty, the reset loop above is the only repricing.
            Call Input_HY(frmtemp.txthykh.Text)

            ' Activities are rechecked on the recomputed prices and the current card.
            Call Check_HD(Me, "")
        End If
        frmtemp.Dispose()
        txtbhtm.Focus()
    End Sub

    Private Sub Input_HY(ByVal hykh As String)
        Dim Old_hykh As String
        Old_hykh = lbhykh.Text

        If hykh <> "" Then
            lbhykh.Text = hykh
            lbhy_info.Text = hy.Get_Hy_Disp_Qtls_Info(lbhykh.Text)
        Else
            lbhykh.Text = ""
            lbhy_info.Text = ""
        End If
        ' Because comparison is case-insensitive, a card differing only in letter case counts as
        ' unchanged and triggers no repricing.
        If Old_hykh <> lbhykh.Text Then
            Call NewHy_ReComput_DjANDZk()
        End If
    End Sub

    Private Function NewHy_ReComput_DjANDZk() As Boolean
        Dim cx_zk As Decimal
        Dim cx_dj As Decimal
        Dim hy_zk As Decimal
        Dim hy_dj As Decimal
        Dim dj As Decimal
        Dim zk As Decimal
        Dim CxInfo As String
        Dim SpBh As String
        Dim Ys As String
        Dim Cm As String
        Dim Bs As Decimal
        Dim Je As Decimal
        Dim rows As DataGridViewRow
        Dim zk_min As Decimal

        ' When LOC_Int_QTLS_hy_backinput is 1, prices are left untouched and the call still
        ' reports success.
        If LOC_Int_QTLS_hy_backinput = 1 Then Return True

        zk_min = -1
        hy_zk = -1
        hy_dj = -1

        dj = 0
        zk = 0

        CxInfo = ""
        SpBh = ""
        Ys = ""
        Cm = ""
        Bs = 0
        Je = 0
        Try
            ' Rows carrying an activity type keep their activity price. Every other row starts
            ' from its retail price and discount, then takes whichever of promotion or member
            ' pricing gives a lower unit price × discount. Promotion wins ties with the current
            ' price; member pricing must be strictly lower.
            For Each rows In DGV.Rows
                If rows.Cells("活动类型").Value.ToString <> "" Then Continue For
                SpBh = rows.Cells("商品编号").Value
                Ys = rows.Cells("颜色").Value
                Cm = rows.Cells("尺码").Value
                Bs = rows.Cells("数量").Value
                Je = rows.Cells("金额").Value


                Call Get_Ls_DjANDZk(SpBh, Ys, Cm, Bs, dj, zk, 0)
                ' The item's minimum retail discount is read per row and caps both promotion and
                ' member discounts from below.
                zk_min = SP.SP_Read_Val(SpBh, "最低零售折扣")

                '判断是否参与促销
                If CX_get_sp_djAndZk(SpBh, Ys, Cm, OC_Curr_StoreName, lbhykh.Text, Bs, cx_dj, cx_zk) = True Then
                    '计算折扣，若折扣低于最低零售折扣，则按最低零售折扣计算
                    If cx_zk < zk_min Then
                        cx_zk = zk_min
                    End If
                    ' Example: retail 100 × 1 = 100; promotion 100 × 0.8 with a 0.85 floor gives
                    ' 85 ≤ 100, so the promotion is taken. Member price 90 × 1 = 90 is not below
                    ' 85, so it is ignored.
                    If (cx_dj * cx_zk) <= (dj * zk) Then
                        dj = cx_dj
                        zk = cx_zk
                    End If
                End If

                '判断是否参与会员价格
                If hy.Get_Sp_Hy_DjAndZk(SpBh, cmbck.Text, lbhykh.Text, hy_dj, hy_zk) = True Then
                    '计算折扣，若折扣低于最低零售折扣，则按最低零售折扣计算
                    If hy_zk < zk_min Then
                        hy_zk = zk_min
                    End If

                    If (hy_dj * hy_zk) < (dj * zk) Then
                        dj = hy_dj
                        zk = hy_zk
                    End If
                End If

                rows.Cells("单价").Value = dj
                rows.Cells("折扣").Value = zk
                ' Bs and Je were read before these writes, so they are the old values JE_Row_Chg
                ' adjusts from.
                rows.Cells("金额").Value = Mdl_金额_收款单_付款单.je_to_zero(rows.Cells("数量").Value * rows.Cells("单价").Value * rows.Cells("折扣").Value)
                Call JE_Row_Chg(3, rows, Bs, Je)
            Next

            Call Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
            Return True
        Catch ex As Exception
            MessageBox.Show("重新计算销售单价、折扣失败！" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click, mnudel.Click
        Call Del_Row()
        txtbhtm.Focus()
    End Sub

    Private Sub Del_Row()
        '权限判断
        If OC_Check_Ygqx("零售_删除商品", False, "") = False Then
            Using frmtmp As New frmenter("零售_删除商品")
                If frmtmp.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End Using
        End If
        If MessageBox.Show("您确认要删除商品吗？", "删除提示", MessageBoxButtons.YesNo) = DialogResult.No Then
            Exit Sub
        End If

        Dim Del_Row_Flag As Boolean = False
        ' The array starts with one empty entry and the counter at -1, so the first deleted row's
        ' activity name lands at index 0 and replaces that placeholder.
        Dim Del_Row_Hdmc() As String = {""}
        Dim Del_Row_Hdbs As Integer = -1

        ' Mono selects the row above a removed current row, so the rows selected now are noted first.
        Dim Sel As List(Of Integer) = DGV.SelectedRows.Cast(Of DataGridViewRow).Select(Function(R) R.Index).ToList
        ' Walking backward keeps the indices of not-yet-visited rows valid after each removal.
        ' Removing by grid index from Dt relies on grid rows and table rows sharing the same
        ' order.
        For I As Integer = DGV.Rows.Count - 1 To 0 Step -1
            If Sel.Contains(I) Then '若行被选中,则删除
                Del_Row_Hdbs = Del_Row_Hdbs + 1
                ReDim Preserve Del_Row_Hdmc(Del_Row_Hdbs)
                Del_Row_Hdmc(Del_Row_Hdbs) = DGV.Rows(I).Cells("活动名称").Value.ToString
                ' The log entry and JE_Row_Chg read the row's cells, so both must run before
                ' RemoveAt.
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-删除商品-商品编号:" & DGV.Rows(I).Cells("商品编号").Value.ToString & ",数量:" & DGV.Rows(I).Cells("数量").Value.ToString & ",单价:" & DGV.Rows(I).Cells("单价").Value.ToString & ",折扣:" & DGV.Rows(I).Cells("折扣").Value.ToString & ",金额:" & DGV.Rows(I).Cells("金额").Value.ToString)
                Call JE_Row_Chg(2, DGV.Rows(I), DGV.Rows(I).Cells("数量").Value, DGV.Rows(I).Cells("金额").Value)
                Dt.Rows.RemoveAt(I)
                Del_Row_Flag = True
            End If
        Next

        ' With no selected rows, the current row is deleted instead; with neither, only the prompt
        ' below is shown.
        If Del_Row_Flag = False Then
            If DGV.CurrentRow IsNot Nothing Then
                Del_Row_Hdbs = Del_Row_Hdbs + 1
                ReDim Preserve Del_Row_Hdmc(Del_Row_Hdbs)
                Del_Row_Hdmc(Del_Row_Hdbs) = DGV.CurrentRow.Cells("活动名称").Value.ToString
                Sysrec_Add(Now, OC_Curr_Gh, "前台零售-删除商品-商品编号:" & DGV.CurrentRow.Cells("商品编号").Value.ToString & ",数量:" & DGV.CurrentRow.Cells("数量").Value.ToString & ",单价:" & DGV.CurrentRow.Cells("单价").Value.ToString & ",折扣:" & DGV.CurrentRow.Cells("折扣").Value.ToString & ",金额:" & DGV.CurrentRow.Cells("金额").Value.ToString)
                Call JE_Row_Chg(2, DGV.CurrentRow, DGV.CurrentRow.Cells("数量").Value, DGV.CurrentRow.Cells("金额").Value)
                Dt.Rows.RemoveAt(DGV.CurrentRow.Index)
                Del_Row_Flag = True
            End If
        End If

        If Del_Row_Flag = True Then
            ' Remaining rows that shared a deleted row's activity lose their activity pricing.
            ' Rows are then renumbered and activities rechecked, and the order total is
            ' recalculated and shown on the customer display.
            Call Clear_Hdmc_Samp_Row(Del_Row_Hdmc)
            Call Class_Dgv.OC_Dgv_XH_rewrite()
            Call Check_HD(Me, "")
            Call JE_Row_Chg(5, Nothing, 0, 0)
            Call Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
        Else
            MsgBox("您还没有选中商品，请点击表格选择商品！", MsgBoxStyle.OkOnly, Nothing)
        End If
    End Sub

    Private Sub Del_Hdmc_Samp_Row(ByVal Del_Row_Hdmc() As String)
        Dim I As Integer
        Dim Y As Integer
        ' Every non-empty activity name removes all rows carrying it. Y = Y - 1 re-examines the
        ' index that the next row shifted into; the For bound was fixed at the start, so the count
        ' guards stop once rows run out.
        For I = 0 To Del_Row_Hdmc.GetUpperBound(0)
            If Del_Row_Hdmc(I) = "" Then Continue For
            For Y = 0 To DGV.Rows.Count - 1
                If DGV.Rows.Count = 0 Then Exit For
                If Y >= DGV.Rows.Count Then Exit For

                If DGV.Rows(Y).Cells("活动名称").Value.ToString = Del_Row_Hdmc(I) Then
                    Call JE_Row_Chg(2, DGV.Rows(Y), DGV.Rows(Y).Cells("数量").Value, DGV.Rows(Y).Cells("金额").Value)
                    Dt.Rows.RemoveAt(Y)
                    Y = Y - 1 '重新定位
                End If
            Next
        Next
    End Sub

    Private Sub Clear_Hdmc_Samp_Row(ByVal Del_Row_Hdmc() As String)
        Dim I As Integer
        Dim Y As Integer
        Dim LsDj As Decimal
        Dim LsZk As Decimal
        For I = 0 To Del_Row_Hdmc.GetUpperBound(0)
            If Del_Row_Hdmc(I) = "" Then Continue For
            For Y = 0 To DGV.Rows.Count - 1
                If DGV.Rows.Count = 0 Then Exit For

                ' Gift rows ("赠送商品") keep their tag and price. Other matching rows are reset to
                ' the retail price and discount that Get_Ls_DjANDZk supplies.
                If DGV.Rows(Y).Cells("活动名称").Value.ToString = Del_Row_Hdmc(I) And DGV.Rows(Y).Cells("活动名称").Value.ToString <> "赠送商品" Then
                    DGV.Rows(Y).Cells("活动名称").Value = ""
                    DGV.Rows(Y).Cells("活动类型").Value = ""

                    LsDj = 0
                    LsZk = 0
                    Call Get_Ls_DjANDZk(DGV.Rows(Y).Cells("商品编号").Value, DGV.Rows(Y).Cells("颜色").Value, DGV.Rows(Y).Cells("尺码").Value, DGV.Rows(Y).Cells("数量").Value, LsDj, LsZk, 0)
                    DGV.Rows(Y).Cells("单价").Value = LsDj
                    DGV.Rows(Y).Cells("折扣").Value = LsZk
                    DGV.Rows(Y).Cells("金额").Value = DGV.Rows(Y).Cells("数量").Value * DGV.Rows(Y).Cells("单价").Value * DGV.Rows(Y).Cells("折扣").Value
                    Call JE_Row_Chg(3, DGV.Rows(Y), DGV.Rows(Y).Cells("数量").Value, DGV.Rows(Y).Cells("金额").Value)
                End If

            Next
        Next
    End Sub

    Private Sub btnhjje_del_xsd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhjje_del_xsd.Click, Mnuhjje_del_xsd.Click
        ' Rounding off goes through the same checks and limit as a typed amount.
        If MessageBox.Show("您确认要将当前合计金额的零头抹去吗？", "抹零", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Call Chg_ZD_Je("合计抹零")
    End Sub

    Private Sub BtnChg_ZD_Je_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg_ZD_Je.Click, MnuChg_ZD_Je.Click
        Call Chg_ZD_Je("更改整单金额")
    End Sub
    Private Function Chg_ZD_Je(ByVal Chg_Mode As String) As Boolean
        Dim Je As Decimal
        Dim XCJE As Decimal
        Dim val_je As String
        Dim Qx_Sq As Boolean = False

        Try
            ' The permission is asked up front, and Qx_Sq records that an authorization was
            ' already given so the later check does not prompt again.
            If OC_Check_Ygqx("零售_允许修改整单金额", False, "") = False Then
                Using frmtmp As New frmenter("零售_允许修改整单金额")
                    If frmtmp.ShowDialog <> DialogResult.OK Then
                        txtbhtm.Focus()
                        Return False
                    End If
                End Using
                Qx_Sq = True
            End If
            ' Three preconditions must hold: reducing the amount is enabled, a positive maximum
            ' reduction is configured, and the total is a positive number.
            If LOC_Int_QTLS_ssje = 0 Then
                MessageBox.Show("系统设置了不允许少收！")
                Return False
            End If

            If LOA_Sng_QTLS_ssje_ss <= 0 Then
                MessageBox.Show("系统设置里没有规定可少收的金额，请先在系统设置里进行修改！")
                Return False
            End If
            If IsNumeric(txthjje.Text) = True Then
                If CDec(txthjje.Text) <= 0 Then
                    MessageBox.Show("没有金额可以修改！")
                    Return False
                End If
            Else
                MessageBox.Show("没有金额可以修改！")
                Return False
            End If
            Select Case Chg_Mode
                Case "合计抹零"
                    ' Int drops the fraction of the positive total. Example: 123.45 becomes 123, a
                    ' reduction of 0.45.
                    Je = Int(CDec(txthjje.Text))
                Case Else
                    val_je = ""
                    val_je = InputBox("输入实际收取的金额( 小于" & txthjje.Text & " ):" & vbCrLf & vbCrLf & "只可以用来调低金额" & vbCrLf & vbCrLf & "调低的金额差价会在商品上以折扣的方式体现出来", "输入金额累计", txthjje.Text, -1, -1)
                    ' A cancelled or non-numeric entry returns False silently, and an amount above
                    ' the total is refused. Only reductions are accepted.
                    If IsNumeric(val_je) = False Then Return False
                    Je = CDec(val_je)
                    If Je > CDec(txthjje.Text) Then
                        MessageBox.Show("新的金额大于当前交易金额，软件不做调整！")
                        Return False
                    End If
                    Je = Mdl_金额_收款单_付款单.qtjelj_je_xs(Je)
            End Select

            ' The reduction must not exceed the configured maximum. Example: total 123.45, new
            ' amount 120, limit 5 gives 3.45, which is accepted.
            If Val(txthjje.Text) - Je > LOA_Sng_QTLS_ssje_ss Then
                MessageBox.Show("系统设置允许最多可以少收 " & LOA_Sng_QTLS_ssje_ss.ToString(LOA_Str_dj_xsd) & "元 ，您超出了限度！")
                Return False
            End If

            If Qx_Sq = False AndAlso OC_Check_Ygqx("零售_允许修改整单金额", False, "") = False Then
                Using frmtmp As New frmenter("零售_允许修改整单金额")
                    If frmtmp.ShowDialog <> DialogResult.OK Then
                        Return False
                    End If
                End Using
            End If
            ' The difference is taken from txthjje_sou rather than the displayed total, and
            ' Chg_ZD_XCJE spreads it over all items.
            XCJE = CDec(txthjje_sou.Text) - Je
            Call Chg_ZD_XCJE(XCJE, "所有商品")
            Call Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
            txtbhtm.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("修改整单金额失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Focus returns to the barcode box on every exit path, including early returns and
            ' exceptions.
            txtbhtm.Focus()
        End Try
    End Function


End Class
