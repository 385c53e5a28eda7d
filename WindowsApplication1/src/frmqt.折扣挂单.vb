' Handles till-side discounting, suspending and resuming sales, and receipt reprinting on the
' sales form, working directly on the DGV rows. Each discount path rewrites a row's 折扣 and 金额
' cells. It then calls JE_Row_Chg(3, row, oldQty, oldAmount) with the quantity and amount captured
' before the edit. Restricted actions first check OC_Check_Ygqx and fall back to a frmenter
' authorisation dialog, and completed actions are logged through Sysrec_Add. Suspending copies the
' rows and header fields into a _JYGQ_REC stored in the module-level JYGQ_REC array, and resuming
' clears the form and rebuilds the rows from a record fetched with TC. Option Compare Text makes
' the string comparisons here case-insensitive.
Option Compare Text
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyHD
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spreads a reduction of XCJE over rows whose category matches Hdsplb, in proportion to each
    ''' row's amount. For example, a matching total of 200 and an XCJE of 20 give a ratio of 0.1, so
    ''' a row of 50 becomes 45. Any rounding residue is then charged to the largest matching row.
    ''' Returns False without touching rows when there is no positive amount, the reduction exceeds
    ''' it, or no items qualify.
    ''' </summary>
    Public Function Chg_ZD_XCJE(ByVal XCJE As Decimal, ByVal Hdsplb As String) As Boolean
        Dim JE_ZK As Decimal = 0
        JE_ZK = Mdl_零售活动.Get_Qt_Dgv_Allow_Mj_je(Me, Hdsplb)
        If JE_ZK <= 0 Then
            MessageBox.Show("没有金额可以修改！")
            Return False
        End If
        ' ADJ_JE is the target matching total after the reduction; 200 - 20 = 180 in the example.
        Dim ADJ_JE As Decimal = JE_ZK - XCJE
        If ADJ_JE < 0 Then
            MessageBox.Show("调整的金额大于当前交易金额，软件不做调整！")
            Return False
        End If
        Dim Allow_Zk_SPZL As Decimal = 0
        Allow_Zk_SPZL = Mdl_零售活动.Get_Qt_Dgv_Allow_Mj_spzl(Me, Hdsplb)
        If Allow_Zk_SPZL = 0 Then
            MessageBox.Show("没有商品可以进行优惠扣减！")
            Return False
        End If
        ' JE_ZK is known to be positive here, so the ratio cannot divide by zero.
        Dim ZK_Bl As Decimal = XCJE / JE_ZK
        Dim Avg_JE As Decimal = 0

        Dim Y_sL As Decimal = 0
        Dim Y_dj As Decimal = 0
        Dim Y_je As Decimal = 0
        For Each dgr As DataGridViewRow In Me.DGV.Rows

            Dim Dvsplb As String = dgr.Cells("类别").Value.ToString
            If Mdl_零售活动.Check_Splb(Hdsplb, Dvsplb) = False Then Continue For
            ' Only rows with a positive amount are scaled; zero and negative rows keep their
            ' values.
            If dgr.Cells("金额").Value > 0 Then
                Y_sL = CDec(dgr.Cells("数量").Value)
                Y_dj = CDec(dgr.Cells("单价").Value)
                Y_je = CDec(dgr.Cells("金额").Value)
                Avg_JE = Y_je - (ZK_Bl * Y_je)
                ' The discount is rounded to the OC_format_ZK_Xsd format, so the amount rebuilt
                ' from it on the next line can drift slightly from Avg_JE.
                dgr.Cells("折扣").Value = CDec((Avg_JE / (Y_sL * Y_dj)).ToString(OC_format_ZK_Xsd))
                dgr.Cells("金额").Value = je_to_zero(dgr.Cells("单价").Value * dgr.Cells("数量").Value * dgr.Cells("折扣").Value)
                ' Y_sL and Y_je hold the values read before this row was rewritten, which is what
                ' JE_Row_Chg expects.
                JE_Row_Chg(3, dgr, Y_sL, Y_je)
            End If
        Next

        ' The total is summed again after the rounded updates to find any residue against ADJ_JE.
        JE_ZK = Mdl_零售活动.Get_Qt_Dgv_Allow_Mj_je(Me, Hdsplb)
        If ADJ_JE <> JE_ZK Then
            Dim Sub_JE As Decimal = -1000
            Dim Y_Dgr As DataGridViewRow = Nothing

            ' Keeps the matching row with the largest amount; with strict greater-than, ties keep
            ' the first such row.
            For Each dgr As DataGridViewRow In Me.DGV.Rows

                Dim Dvsplb As String = dgr.Cells("类别").Value.ToString
                If Mdl_零售活动.Check_Splb(Hdsplb, Dvsplb) = False Then Continue For
                If dgr.Cells("金额").Value > Sub_JE Then
                    Sub_JE = dgr.Cells("金额").Value
                    Y_Dgr = dgr
                End If
            Next
            If Sub_JE <> -10000 Then
                Y_sL = CDec(Y_Dgr.Cells("数量").Value)
                Y_je = CDec(Y_Dgr.Cells("金额").Value)
                ' Removes the residue from that row alone. If the rows summed to 180.02 against a
                ' target of 180, this row loses 0.02, and its discount is recomputed without
                ' format rounding.
                Y_Dgr.Cells("金额").Value = Y_Dgr.Cells("金额").Value - (JE_ZK - ADJ_JE)
                Y_Dgr.Cells("折扣").Value = Y_Dgr.Cells("金额").Value / (Y_Dgr.Cells("单价").Value * Y_Dgr.Cells("数量").Value)
                JE_Row_Chg(3, Y_Dgr, Y_sL, Y_je)

            End If

        End If

        Me.txtbhtm.Focus()
        Return True

    End Function
    ''' <summary>
    ''' Reads the current total from txthjje, counts the rows with a positive amount, and subtracts
    ''' an equal share of XCJE from each of them. Any leftover against the target is charged to the
    ''' largest row, as in Chg_ZD_XCJE.
    ''' </summary>
    Public Function old20161030Chg_ZD_XCJE(ByVal XCJE As Decimal, ByVal SPLB As String) As Boolean
        Dim JE_ZK As Decimal = 0
        If IsNumeric(Me.txthjje.Text) = True Then
            JE_ZK = CDec(Me.txthjje.Text)
        End If
        If JE_ZK <= 0 Then
            MessageBox.Show("没有金额可以修改！")
            Return False
        End If
        Dim ADJ_JE As Decimal = JE_ZK - XCJE
        If ADJ_JE < 0 Then
            MessageBox.Show("调整的金额大于当前交易金额，软件不做调整！")
            Return False
        End If
        Dim Allow_Zk_SPZL As Decimal = 0
        Dim Allow_Zk_je As Decimal = 0
        For Each dgr As DataGridViewRow In Me.DGV.Rows
            If dgr.Cells("金额").Value > 0 Then
                Allow_Zk_SPZL = Allow_Zk_SPZL + 1
            End If
        Next
        If Allow_Zk_SPZL = 0 Then
            MessageBox.Show("没有商品可以进行优惠扣减！")
            Return False
        End If
        ' Here ZK_Bl is an amount per row, not a ratio. With XCJE 30 and three qualifying rows,
        ' each row's amount drops by 10.
        Dim ZK_Bl As Decimal = XCJE / Allow_Zk_SPZL
        Dim Y_JE As Decimal = 0
        Dim Avg_JE As Decimal = 0

        Dim Y_sL As Decimal = 0
        Dim Y_dj As Decimal = 0
        For Each dgr As DataGridViewRow In Me.DGV.Rows
            If dgr.Cells("金额").Value > 0 Then
                Y_sL = CDec(dgr.Cells("数量").Value)
                Y_JE = CDec(dgr.Cells("金额").Value)
                dgr.Cells("折扣").Value = (dgr.Cells("金额").Value - ZK_Bl) / (dgr.Cells("单价").Value * dgr.Cells("数量").Value)
                dgr.Cells("金额").Value = je_to_zero(dgr.Cells("单价").Value * dgr.Cells("数量").Value * dgr.Cells("折扣").Value)
                JE_Row_Chg(3, dgr, Y_sL, Y_JE)
            End If
        Next

        ' txthjje is read again after the row updates, and that value is compared with the target.
        If CDec(Me.txthjje.Text) <> ADJ_JE Then
            Dim Sub_JE As Decimal = -1000
            Dim Y_Dgr As DataGridViewRow = Nothing

            For Each dgr As DataGridViewRow In Me.DGV.Rows
                If dgr.Cells("金额").Value > Sub_JE Then
                    Sub_JE = dgr.Cells("金额").Value
                    Y_Dgr = dgr
                End If
            Next
            If Sub_JE <> -10000 Then
                Y_sL = CDec(Y_Dgr.Cells("数量").Value)
                Y_JE = CDec(Y_Dgr.Cells("金额").Value)
                Y_Dgr.Cells("金额").Value = Y_Dgr.Cells("金额").Value - (CDec(Me.txthjje.Text) - ADJ_JE)
                Y_Dgr.Cells("折扣").Value = Y_Dgr.Cells("金额").Value / (Y_Dgr.Cells("单价").Value * Y_Dgr.Cells("数量").Value)
                JE_Row_Chg(3, Y_Dgr, Y_sL, Y_JE)

            End If

        End If

        Me.txtbhtm.Focus()
        Return True

    End Function

    ''' <summary>
    ''' Serves both the button and the menu item.
    ''' </summary>
    Private Sub btndpzk_Click(sender As Object, e As EventArgs) Handles btndpzk.Click, mnudpzk.Click
        Chg_DPZK()

    End Sub
    ''' <summary>
    ''' Applies a single-item discount or price change to the current row through the frmqt_DPZK
    ''' dialog. Rows that carry an activity type are refused.
    ''' </summary>
    Private Function Chg_DPZK() As Boolean
        Try

            If Me.DGV.CurrentRow Is Nothing Then
                MessageBox.Show("您还没有选中商品，请点击表格选择商品！")
                Return False
            End If
            If Me.DGV.CurrentRow.Cells("活动类型").Value.ToString <> "" Then
                MessageBox.Show("当前商品已参加了活动，不可以更改！")
                Return False
            End If

            Dim Ls_Enter_Gh As String = OC_Curr_Gh
            ' The authorisation dialog appears only when the current user holds neither right. The
            ' staff id entered there then decides which dialog fields are enabled.
            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_商品打折") = False And MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_商品更改单价") = False Then

                Dim fenter As New frmenter("零售_商品打折|零售_商品更改单价")
                If fenter.ShowDialog <> DialogResult.OK Then
                    Return False
                Else
                    Ls_Enter_Gh = fenter.Cmbgh.Text
                End If
            End If

            ' The fifth argument is the price floor, 零售价 × 最低零售折扣, taken from the row's own cells.
            Dim ZD As New frmqt_DPZK(CDec(Me.DGV.CurrentRow.Cells("数量").Value), _
                                    CDec(Me.DGV.CurrentRow.Cells("单价").Value), _
                                    CDec(Me.DGV.CurrentRow.Cells("折扣").Value), _
                                  CDec(Me.DGV.CurrentRow.Cells("金额").Value), _
                                  CDec(Me.DGV.CurrentRow.Cells("零售价").Value * Me.DGV.CurrentRow.Cells("最低零售折扣").Value))
            ' Discount and amount editing share the 商品打折 right, while price editing needs the
            ' 商品更改单价 right, both checked for Ls_Enter_Gh.
            ZD.nudzk.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_商品打折", , Ls_Enter_Gh)
            ZD.nudje.Enabled = ZD.nudzk.Enabled
            ZD.nuddj.Enabled = MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_商品更改单价", , Ls_Enter_Gh)
            If ZD.ShowDialog() = DialogResult.OK Then

                ' The old quantity and amount are captured before the cells are overwritten, for
                ' JE_Row_Chg.
                Dim Ls_Y_sl As Decimal = CDec(Me.DGV.CurrentRow.Cells("数量").Value)
                Dim Ls_y_je As Decimal = CDec(Me.DGV.CurrentRow.Cells("金额").Value)

                ' The log is written before the cells change, so the old price and discount it
                ' records are still the row's current values. It records OC_Curr_Gh, not the
                ' authorising staff id.
                MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "前台零售-单品打折-商品编号:" & Me.DGV.CurrentRow.Cells("商品编号").Value.ToString & ",原单价:" & CDec(Me.DGV.CurrentRow.Cells("单价").Value).ToString(LOA_Str_dj_xsd) & ",新单价:" & ZD.nuddj.Value.ToString & ",原折扣:" & CDec(Me.DGV.CurrentRow.Cells("折扣").Value).ToString("0.0000") & ",新折扣:" & ZD.nudzk.Value.ToString)

                Me.DGV.CurrentRow.Cells("单价").Value = ZD.nuddj.Value
                Me.DGV.CurrentRow.Cells("折扣").Value = ZD.nudzk.Value
                Me.DGV.CurrentRow.Cells("金额").Value = je_to_zero(Me.DGV.CurrentRow.Cells("单价").Value * Me.DGV.CurrentRow.Cells("数量").Value * Me.DGV.CurrentRow.Cells("折扣").Value)

                ' The index is kept so the customer display can read the row by index after
                ' JE_Row_Chg runs, rather than through CurrentRow.
                Dim Old_Row_index As Integer = Me.DGV.CurrentRow.Index
                JE_Row_Chg(3, Me.DGV.CurrentRow, Ls_Y_sl, Ls_y_je)
                MyDevice.Mdl_硬件接口.Pd_Disp("商品", DGV.Rows(Old_Row_index).Cells("商品名称").Value.ToString, CDec(DGV.Rows(Old_Row_index).Cells("单价").Value), Me.txthjje.Text, 0)

            End If
            ZD.Dispose()
            Me.txtbhtm.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("单品打折失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            ' Focus goes back to txtbhtm on every exit, including early returns and errors.
            Me.txtbhtm.Focus()

        End Try
    End Function

    Private Sub btnjyzk_Click(sender As Object, e As EventArgs) Handles btnjyzk.Click, mnujyzk.Click
        Chg_JYZK()

    End Sub
    ''' <summary>
    ''' Sets a whole-transaction discount from the frmqt_chg_zdzk dialog, which starts from the
    ''' current txtjyzk value. It writes that discount to every row without an activity type.
    ''' </summary>
    Private Function Chg_JYZK() As Boolean
        Try

            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("交易折扣") = False Then
                Dim fenter As New frmenter("交易折扣")
                If fenter.ShowDialog <> DialogResult.OK Then
                    Return False
                End If
            End If
            Dim Zd As New frmqt_chg_zdzk(CDec(Me.txtjyzk.Text))
            If Zd.ShowDialog <> DialogResult.OK Then
                Return False
            End If
            Dim Jy_zk As Decimal = CDec(Zd.txtzk.Text)
            MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "前台零售-整单打折,原折扣:" & Me.txtjyzk.Text & ",新折扣:" & Jy_zk.ToString(OC_format_ZK_Xsd))
            ' The new discount is stored in its formatted form, and each row below starts from
            ' this text.
            Me.txtjyzk.Text = Jy_zk.ToString(OC_format_ZK_Xsd)

            Dim Old_Y_sl As Decimal = 0
            Dim Old_je As Decimal = 0
            For Each dgr As DataGridViewRow In Me.DGV.Rows
                ' Rows already in an activity keep their own discount and amount.
                If dgr.Cells("活动类型").Value.ToString <> "" Then
                    Continue For
                End If
                Old_Y_sl = CDec(dgr.Cells("数量").Value)
                Old_je = CDec(dgr.Cells("金额").Value)

                ' Jy_zk is reset from the text on each row because the floor clamp below may have
                ' raised it for the previous row.
                Jy_zk = CDec(Me.txtjyzk.Text)
                ' The discount is clamped to the row's minimum. Asking for 0.7 on a row with a
                ' floor of 0.8 gives 0.8.
                If Jy_zk < dgr.Cells("最低零售折扣").Value Then
                    Jy_zk = CDec(dgr.Cells("最低零售折扣").Value)
                End If
                dgr.Cells("折扣").Value = Jy_zk
                dgr.Cells("金额").Value = je_to_zero(dgr.Cells("单价").Value * dgr.Cells("数量").Value * dgr.Cells("折扣").Value)
                JE_Row_Chg(3, dgr, Old_Y_sl, Old_je)
            Next
            ' The customer display shows the total read from txthjje after all rows are updated.
            MyDevice.Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(Me.txthjje.Text), 0)

            Me.txtbhtm.Focus()
            Return True
        Catch ex As Exception
            MessageBox.Show("整单打折失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            Me.txtbhtm.Focus()
        End Try

    End Function
    ''' <summary>
    ''' Suspends the current sale. It snapshots every row and the header fields into a new record in
    ''' the shared suspended-sale array, then clears the form.
    ''' </summary>
    Private Sub btnjygq_Click(sender As Object, e As EventArgs) Handles btnjygq.Click, MnuJygq.Click
        If Me.DGV.Rows.Count = 0 Then
            MessageBox.Show("没有交易信息需要挂起！")
            Return
        End If
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_交易挂起") = False Then
            Dim fenter As New frmenter("零售_交易挂起")
            If fenter.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End If
        If MessageBox.Show("您确认要将当前交易挂起吗？" & vbCrLf & vbCrLf & _
                        "您可以使用弹出交易将挂起的交易读回", "交易挂起", MessageBoxButtons.YesNo) = DialogResult.No Then
            Return
        End If
        Dim Add_REC As New MyQTLS.Mdl_QTLS._JYGQ_REC
        ' The upper bound is the row count minus one, giving exactly one slot per grid row.
        ReDim Add_REC.Add_Row_Field(DGV.Rows.Count - 1)
        For Io As Integer = 0 To DGV.Rows.Count - 1
            Add_REC.Add_Row_Field(Io).spbh = DGV.Rows(Io).Cells("商品编号").Value
            Add_REC.Add_Row_Field(Io).Ys = DGV.Rows(Io).Cells("颜色").Value
            Add_REC.Add_Row_Field(Io).Cm = DGV.Rows(Io).Cells("尺码").Value
            Add_Rec.Add_Row_Field(Io).sl = CDec(DGV.Rows(Io).Cells("数量").Value)
            Add_Rec.Add_Row_Field(Io).Dj = CDec(DGV.Rows(Io).Cells("单价").Value)
            Add_Rec.Add_Row_Field(Io).Zk = CDec(DGV.Rows(Io).Cells("折扣").Value)
            Add_Rec.Add_Row_Field(Io).HDname = DGV.Rows(Io).Cells("活动名称").Value
            Add_Rec.Add_Row_Field(Io).HDtype = DGV.Rows(Io).Cells("活动类型").Value
        Next
        Add_REC.rq = Now
        Add_REC.hjsl = CDec(Me.txthjsl.Text)
        Add_REC.hjje = CDec(Me.txthjje.Text)
        Add_REC.hykh = Me.lbhykh.Text
        Add_REC.hy_info = lbhy_info.Text
        Add_REC.ck = cmbck.Text
        Add_REC.djbz = cmbdjbz.Text
        Add_REC.th_flag = TH_Flag
        Add_REC.ywy = cmbywy.Text
        Add_REC.jyzk = CDec(txtjyzk.Text)
        ' The counter is incremented before storing, so the first suspended sale lands at index 1
        ' and the counter always equals the highest used index.
        MyQTLS.Mdl_QTLS.JYGQ_TotalNum = MyQTLS.Mdl_QTLS.JYGQ_TotalNum + 1
        MyQTLS.Mdl_QTLS.JYGQ_REC(CInt(MyQTLS.Mdl_QTLS.JYGQ_TotalNum)) = Add_REC
        MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "前台零售-挂单")

        Str_Jygq_Num = "有" & MyQTLS.Mdl_QTLS.JYGQ_TotalNum.ToString("0") & "笔挂单"
        ' Clear_Val(False) empties the current sale only after the record has been stored.
        Clear_Val(False)
        ' Focus is set only when the form and txtbhtm can actually take it.
        If Me.Visible = True And Me.txtbhtm.Enabled = True And Me.txtbhtm.Visible = True Then
            Me.txtbhtm.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Resumes a suspended sale chosen in frmqt_jytc, replacing anything already entered after the
    ''' user confirms.
    ''' </summary>
    Private Sub btnjytc_Click(sender As Object, e As EventArgs) Handles btnjytc.Click, Mnujytc.Click
        If Me.DGV.Rows.Count > 0 Then
            If MessageBox.Show("当前已有商品录入，弹出交易操作会将这些录入清除，您确认要弹出吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                Return
            End If
        End If
        Dim tcform_info As New frmqt_jytc
        If tcform_info.ShowDialog <> DialogResult.OK Then
            Return
        End If
        ' A TC_REC_NUM of -1 means no record was chosen, so the current entries are left intact.
        If tcform_info.TC_REC_NUM = -1 Then
            Return
        End If
        ' The form is cleared before loading so the restored rows are not appended to old ones.
        Clear_Val(False)
        Dim TC_REC As MyQTLS.Mdl_QTLS._JYGQ_REC = MyQTLS.Mdl_QTLS.TC(tcform_info.TC_REC_NUM)
        tcform_info.Dispose()
        Me.TH_Flag = TC_REC.th_flag
        Me.lbhykh.Text = TC_REC.hykh
        Me.lbhy_info.Text = TC_REC.hy_info

        Me.cmbck.Text = TC_REC.ck
        Me.cmbdjbz.Text = TC_REC.djbz
        Me.cmbywy.Text = TC_REC.ywy
        Me.txtjyzk.Text = TC_REC.jyzk.ToString(OC_format_ZK_Xsd)
        ' Each saved row is added back through Add_row, so row amounts are rebuilt from the saved
        ' quantity, price and discount.
        For Ik As Integer = 0 To TC_REC.Add_Row_Field.GetUpperBound(0)
            Add_row(TC_REC.Add_Row_Field(Ik), "=", False, True)
        Next
        MyProg.Mdl_公共子程序.Sysrec_Add(Now, OC_Curr_Gh, "前台零售-取单")
        ' The count label is rebuilt from JYGQ_TotalNum after TC has run, so it reflects whatever
        ' TC did to the counter.
        Str_Jygq_Num = "有" & MyQTLS.Mdl_QTLS.JYGQ_TotalNum.ToString("0") & "笔挂单"

        If Me.Visible = True And Me.txtbhtm.Enabled = True And Me.txtbhtm.Visible = True Then
            Me.txtbhtm.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Reprints receipts after a permission check. frmqt_RePrn starts from the current document
    ''' number and may return several numbers.
    ''' </summary>
    Private Sub BtnRe_Prn_Click(sender As Object, e As EventArgs) Handles BtnRe_Prn.Click, MnuRe_Prn.Click
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_重复打印小票") = False Then
            Dim fenter As New frmenter("零售_重复打印小票")
            If fenter.ShowDialog <> DialogResult.OK Then
                Return
            End If

        End If

        Dim Re_Prn_form As New frmqt_RePrn(txtdjbh.Text)
        If Re_Prn_form.ShowDialog <> DialogResult.OK Then
            Return
        End If

        ' Prn_Dj is called once for each selected document number.
        For i As Integer = 0 To Re_Prn_form.RePRN_DJBH.GetUpperBound(0)
            Prn_Dj(Re_Prn_form.RePRN_DJBH(i), 1, False, "", False)
        Next
    End Sub

End Class
