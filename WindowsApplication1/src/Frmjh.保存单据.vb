' Saves the purchase receipt on this form and creates a supplier's opening-balance entry. Save_dj
' validates the grid, asks whether to save a formal receipt or a dispatch receipt (or takes the
' formal type directly when auditing), checks stock, and then, inside one transaction on CNmain,
' writes the header, the detail rows, stock and cost changes, the stock movement log, a payment
' record and supplier balances. Save_QC_DJ replaces a supplier's opening entry with a new header
' and payment record for the given amount. Both share module-level helpers such as JHD_ADD_ZB and
' Fkd_Add, which write into the connection that CNmain holds.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyDJ.Mdl_单据打开_删除
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyPub.Mdl_窗体特效
Imports WindowsApplication1.MyPub.Mdl_文本框格式
Imports WindowsApplication1.MyPub.Cls_ParamSet
Imports WindowsApplication1.MyPub.Frm_CustomColumnSet
Imports WindowsApplication1.MyDJBH.Mdl_单据编号
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MySp.Mdl_商品大类小类

Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    Private Function Save_dj(ByVal Djsh_Flag As Boolean) As String
        ' Each check returns an empty string before any transaction starts, so a failed check
        ' leaves nothing to roll back.
        If Check_Save() = False Then Return ""
        If END_QCJZ(False) = False Then Return ""
        If Check_JZ_Date(Me.DTPrq.Value) = False Then Return ""
        Dim DjType As String = "" '单据类型
        If Djsh_Flag = False Then
            Dim Frm As New Frmdjsavetype_select(YwDj_Type.Jh_zsd)
            ' A dialog that closed itself while being built ends the save.
            If Frm Is Nothing OrElse Frm.IsDisposed Then Return ""
            Dim Rs As DialogResult = Frm.ShowDialog()
            Frm.Dispose()
            ' Yes saves a formal receipt and No saves a dispatch receipt; any other result, such
            ' as closing the dialog, cancels the save.
            Select Case Rs
                Case Windows.Forms.DialogResult.Yes '保存进货单
                    DjType = YwDj_Type.Jh_zsd
                Case Windows.Forms.DialogResult.No '保存进货调度单
                    DjType = YwDj_Type.Jh_ydd
                Case Else
                    Return ""
            End Select
        Else
            DjType = YwDj_Type.Jh_zsd
        End If
        ' Only a formal receipt that is not the cost-adjustment type is checked against stock.
        ' Cost adjustments and dispatch receipts skip this check.
        If DjType = YwDj_Type.Jh_zsd And Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then
            ' The four arrays run in parallel, one slot per grid row. On a return each quantity is
            ' negated, so a row of 5 is checked as -5 against the warehouse named in cmbck.
            ReDim Check_Kcsl_SPBH(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Ys(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_Cm(Me.DGV.Rows.Count - 1)
            ReDim Check_Kcsl_SL(Me.DGV.Rows.Count - 1)
            For i As Integer = 0 To Me.DGV.Rows.Count - 1
                Check_Kcsl_SPBH(i) = DGV.Rows(i).Cells("商品编号").Value
                Check_Kcsl_Ys(i) = DGV.Rows(i).Cells("颜色").Value
                Check_Kcsl_Cm(i) = DGV.Rows(i).Cells("尺码").Value
                Check_Kcsl_SL(i) = DGV.Rows(i).Cells("数量").Value
                If TH_Flag Then
                    Check_Kcsl_SL(i) *= -1
                End If
            Next

            Dim Kc1 As New Class_SP
            If Kc1.SPKC_Check_FKC(Check_Kcsl_SPBH, Check_Kcsl_Ys, Check_Kcsl_Cm, Check_Kcsl_SL, cmbck.Text) = False Then Return ""
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim kc As New Class_SP '库存SP类
        Dim RsTemp As OleDbDataReader = Nothing
        ' TransBegin shows whether Finally still has to roll back. It stays True until the commit,
        ' so every early Return inside Try undoes all writes made so far.
        Dim TransBegin As Boolean = False
        CNmain.BeginTransaction()
        TransBegin = True
        Try
            '获取单号
            If Sou_djbh <> "" Then
                ' For a formal receipt the next line replaces this number with a new one. For a
                ' dispatch receipt the source record is deleted and the new one is inserted under
                ' the same number.
                Me.Txtdjbh.Text = Sou_djbh
                If DjType = YwDj_Type.Jh_zsd Then '来源单据审核时--获取新的单据编号
                    Txtdjbh.Text = GetORSet_New_Djbh(DjType, True, True)
                Else
                    If Not Del_YWDJ(Sou_Dj_Type, New String() {Txtdjbh.Text}, False, False) Then Return ""
                End If
            Else
                Txtdjbh.Text = GetORSet_New_Djbh(DjType, True, True)
            End If
            '获取或置供应商批次和进货调度单号---调度单不需要修改
            If DjType = YwDj_Type.Jh_zsd Then
                Txtgyslsh.Text = GYS.SetAndRet_New_GysLsh(Uc_Gys1.GetBh)
                txtdrlsh.Text = GYS.SetAndRet_New_jhdrLsh(DTPrq.Value)
            Else
                ' Dispatch receipts consume no supplier or daily sequence; both fields store zero
                ' in the sequence format.
                Txtgyslsh.Text = 0.ToString(OC_format_Lsh) : txtdrlsh.Text = 0.ToString(OC_format_Lsh)
            End If
            ' An empty number means no number could be obtained, so the transaction is rolled
            ' back.
            If Txtdjbh.Text = "" Then
                Return ""
            End If
            '单据主表全局变量赋值
            Dim GysDjZb As New _DJStruct_Jhd_ZB
            With GysDjZb
                .djbh = Txtdjbh.Text
                .ck = cmbck.Text
                .djbz = cmbdjbz.Text
                .drlsh = txtdrlsh.Text
                ' The date comes from the picker and the time of day from the clock. The payment
                ' deadline below is set to the last second of its chosen day.
                .rq = DTPrq.Value.ToString(OC_format_Date) + " " + Now.ToString(OC_format_Time)
                .fkqx_date = dtpfkqx.Value.ToString(OC_format_Date) + " 23:59:59"
                .gh = OC_Curr_Gh
                .gysbh = Uc_Gys1.GetBh
                .gyslsh = Txtgyslsh.Text
                ' Any total field that is not numeric is stored as 0.
                .hjje = 0 : If IsNumeric(txthjje.Text) Then .hjje = txthjje.Text
                .hjql = 0 : If IsNumeric(txtqlje.Text) Then .hjql = txtqlje.Text
                .hjsl = 0 : If IsNumeric(txthjsl.Text) Then .hjsl = txthjsl.Text
                .hjyfje = 0 : If IsNumeric(txtyfje.Text) Then .hjyfje = txtyfje.Text
                .hjyfzk = 0 : If IsNumeric(txtyfzk.Text) Then .hjyfzk = txtyfzk.Text
                .StoreName = OC_Curr_StoreName
                .jsfs = cmbjsfs.Text
                .th = IIf(TH_Flag, "退货", "进货")
                .zf = IIf(ZF_Flag, "作废", "有效")
                .JgType = cmbJgType.Text
                .Jqbh = OC_Curr_jqbh
                .Dj_Type = Cur_Dj_Type
                ' Returns store all header totals as negatives. For example, a quantity total of
                ' 12 is saved as -12.
                If TH_Flag Then
                    .hjsl *= -1
                    .hjje *= -1
                    .hjyfje *= -1
                    .hjql *= -1
                    .hjyfzk *= -1
                End If
            End With
            If JHD_ADD_ZB(GysDjZb, DjType) = False Then Return ""
            '单据明细表
            For I As Integer = 0 To Me.DGV.Rows.Count - 1
                '获取商品信息
                Dim stu As New _DJStruct_Jhd_MX
                With stu
                    .djbh = GysDjZb.djbh
                    .spbh = Me.DGV.Rows(I).Cells("商品编号").Value
                    .Ys = DGV.Rows(I).Cells("颜色").Value
                    .Cm = DGV.Rows(I).Cells("尺码").Value
                    .sl = DGV.Rows(I).Cells("数量").Value
                    .dj = DGV.Rows(I).Cells("单价").Value
                    .zk = Me.DGV.Rows(I).Cells("折扣").Value
                    ' The discounted unit price is the price times the discount factor. For
                    ' example, 100 with a factor of 0.8 gives 80. This value drives the cost and
                    ' last-price updates below.
                    .zkdj = .dj * .zk
                    .je = Me.DGV.Rows(I).Cells("金额").Value
                    .bz = Me.DGV.Rows(I).Cells("备注").Value.ToString
                    ' The quantity and amount of a return row are negated, so SPKC_Add and the
                    ' movement log see a reduction.
                    If TH_Flag Then
                        .sl *= -1
                        .je *= -1
                    End If
                End With
                '插入一笔进货单据
                If Not JHD_ADD_MXB(stu, DjType, GysDjZb.Dj_Type) Then Return ""
                '保存单据时需修改库存
                If DjType = YwDj_Type.Jh_zsd Then
                    ' The cost-adjustment type changes neither cost, stock nor totals here. It
                    ' still writes a movement-log row below.
                    If Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then
                        If kc.SP_Chg_CBJ(stu.spbh, stu.sl, stu.zkdj, TH_Flag = False) = False Then Return ""
                        If kc.SPKC_Add(stu.spbh, stu.Ys, stu.Cm, GysDjZb.ck, stu.sl) = False Then Return ""
                        ' Only purchases, not returns, update the product's last purchase date and
                        ' price.
                        If TH_Flag = False Then
                            If kc.SP_Chg_ZhjhSjAndDj(stu.spbh, Me.DTPrq.Value, stu.zkdj) = False Then Return ""
                        End If
                        If kc.SP_Chg_TotalJhSL(stu.spbh, stu.sl) = False Then Return ""
                    End If
                    '----------------添加到库存动态表
                    With kc.Kcdtb
                        .djbh = GysDjZb.djbh
                        .dwbh = GysDjZb.gysbh
                        .dwmc = Uc_Gys1.Getmc
                        .rq = GysDjZb.rq.ToString(OC_format_DateTime)
                        .ywlx = Me.Cur_Dj_Type
                        .ck = GysDjZb.ck
                        .spbh = stu.spbh
                        .Ys = stu.Ys
                        .Cm = stu.Cm
                        ' For a cost adjustment the log keeps the unit price, but the quantity and
                        ' cost amount are stored as 0.
                        .sl = IIf(Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, stu.sl, 0) '成本调整要把原来进价也保存，而数量要保存为0
                        .dj = stu.zkdj
                        .je = stu.je
                        .cbdj = stu.zkdj
                        .cbje = IIf(Cur_Dj_Type <> YwDj_Type.Jh_cjtzd, stu.je, 0) '成本调整要把原来进价也保存，而数量要保存为0
                        .gh = GysDjZb.gh
                        .ywy = ""
                        .fdl = 0
                        .fdje = 0
                        .StoreName = txtStoreName.Text
                        .Jqbh = OC_Curr_jqbh
                        If kc.kcdtb_add(kc.Kcdtb) = False Then Return ""
                    End With
                End If
            Next
            ' Assigning Nothing resets every field of the structure to its default before it is
            ' filled.
            Dim DjFkMxStu As _DJStruct_Fkd_mx : DjFkMxStu = Nothing
            If DjType = YwDj_Type.Jh_zsd Then
                '更新供应商已付金额和已欠金额
                If Cur_Dj_Type <> YwDj_Type.Jh_cjtzd Then
                    If Not jhdj_Add() Then Return ""
                End If

                Dim Fkd_Bh As String = ""
                '插入到付款单
                Dim DjFkZbStu As _DJStruct_Fkd_ZB : DjFkZbStu.djbh = "" '回传的单据编号。。空则添加付款单不成功
                ' The payment-on-save prefix is added only when something was paid or discounted.
                DjFkZbStu.Bz = IIf(GysDjZb.hjyfje <> 0 Or GysDjZb.hjql <> 0, "单据保存时付款_", "") & GysDjZb.djbz
                DjFkZbStu.DjType = Me.Cur_Dj_Type
                DjFkZbStu.DjType_djbh = GysDjZb.djbh
                DjFkZbStu.DwType = YwDj_DwType.Gys
                DjFkZbStu.DwType_Dwbh = GysDjZb.gysbh
                DjFkZbStu.DjJe = GysDjZb.hjje
                DjFkZbStu.Fkje = GysDjZb.hjyfje
                DjFkZbStu.Qlje = GysDjZb.hjql
                DjFkZbStu.Dec_YFkje = 0
                DjFkZbStu.StoreName = GysDjZb.StoreName
                DjFkZbStu.Jsr = GysDjZb.gh
                DjFkZbStu.Jsfs = GysDjZb.jsfs
                DjFkZbStu.Rq = GysDjZb.rq
                DjFkZbStu.Jqbh = OC_Curr_jqbh : '记录付款时机器的编号
                DjFkMxStu.djbh = ""
                DjFkMxStu.Xh = 1
                DjFkMxStu.Rq = DjFkZbStu.Rq
                DjFkMxStu.Fkqx = ""
                DjFkMxStu.Zje = DjFkZbStu.DjJe '单据总金额
                DjFkMxStu.Sou_Qkje = DjFkZbStu.DjJe '单据总金额
                DjFkMxStu.BcFkje = DjFkZbStu.Fkje '本次付款金额
                DjFkMxStu.BcQlje = DjFkZbStu.Qlje
                ' The remaining debt is the total minus this payment minus the discount. For
                ' example, 1000 − 600 − 50 = 350.
                DjFkMxStu.New_Qkje = DjFkMxStu.Zje - DjFkMxStu.BcFkje - DjFkMxStu.BcQlje
                DjFkMxStu.Ywlx = DjFkZbStu.DjType
                DjFkMxStu.Ywlx_djbh = DjFkZbStu.DjType_djbh
                Fkd_Bh = Fkd_Add(DjFkZbStu, New _DJStruct_Fkd_mx() {DjFkMxStu})
                ' A payment record that returns no number aborts and rolls back the whole receipt.
                If Fkd_Bh = "" Then Return ""
                '修改供应商中相关的已付款，已欠款
                If GYS.Gys_Je_Chg(Uc_Gys1.GetBh, GysDjZb.hjje, GysDjZb.hjyfje, 0, GysDjZb.hjql) = False Then Return ""
            End If
            ' A normal save adds a history entry. An audit moves the history from the dispatch
            ' receipt to the new formal receipt instead.
            If Djsh_Flag = False Then
                If Dj_Operation_History_Add(DjType, Txtdjbh.Text, "保存单据", "") = False Then Return ""
            Else
                If Dj_Operation_History_Chg(YwDj_Type.Jh_ydd, Sou_djbh, YwDj_Type.Jh_zsd, Txtdjbh.Text) = False Then Return ""
            End If
            ' Everything after the commit runs outside the transaction. Deleting the source record
            ' and printing cannot undo the saved receipt.
            CNmain.Commit() : TransBegin = False
            Me.Cursor = Cursors.Default
            If Djsh_Flag = False Then
                ' A dispatch receipt saved as a formal one either prompts for deletion, when the
                ' setting is 0, or is deleted automatically with any other value.
                If Sou_djbh <> "" And Sou_Dj_Type = YwDj_Type.Jh_ydd And DjType = YwDj_Type.Jh_zsd Then
                    If Mdl_全局变量.LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = 0 Then
                        If MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & GysDjZb.djbh & vbCrLf & vbCrLf & "是否要删除这张待审核单？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        End If
                    Else
                        Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
                        MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & GysDjZb.djbh & vbCrLf & vbCrLf & "原待审核单据【" & Sou_djbh & "】已自动删除")
                    End If
                Else
                    MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & GysDjZb.djbh)
                End If
                ' Printing happens after the commit, so an exception here reaches Catch with
                ' TransBegin False.
                If MsgBox("您现在要打印当前单据吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Sou_djbh = Txtdjbh.Text
                    Prn_Dj(DjType, "", False, "")
                End If
            Else '-------------------------删除来源单据
                ' When auditing, the source dispatch receipt is always deleted, without a prompt.
                Del_YWDJ(Sou_Dj_Type, New String() {Sou_djbh}, True, False)
            End If
            Return GysDjZb.djbh
        Catch ex As Exception
            ' The error is shown here; Finally then rolls back the transaction. After the commit
            ' the receipt stays saved and its number is returned.
            Me.Cursor = Cursors.Default
            If TransBegin = False Then
                MsgBox("单据保存成功！" & vbCrLf & vbCrLf & "单据编号:" & Txtdjbh.Text & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                Return Txtdjbh.Text
            End If
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            Me.Cursor = Cursors.Default
            If TransBegin = True Then CNmain.Rollback()
            If Not IsNothing(RsTemp) Then RsTemp.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites a supplier's opening balance: it sets the supplier total to je, deletes the opening
    ''' receipt and payment keyed by the previous code Sougysbh, and, when je is not zero, recreates
    ''' both under gysbh. No transaction wraps these steps, so a failure midway leaves the earlier
    ''' statements applied. Any exception is shown and the method returns False.
    ''' </summary>
    Public Function Save_QC_DJ(ByVal Sougysbh As String, ByVal gysbh As String, ByVal je As Decimal) As Boolean
        Try
            ' Single quotes in the supplier code are doubled to keep the SQL literal intact.
            CNmain.RunSql("update 供应商信息 set 总金额=" & je & " where 供应商编号='" & Replace(gysbh, "'", "''") & "'")
            Dim Qcdjbh As String = "QCJZ_" & Sougysbh '因为有可能有重复编号
            ' The old entry is found by the previous code, so renaming a supplier removes its old
            ' opening receipt before the new one is written.
            CNmain.RunSql("delete * from 进货总表 where 单据编号='" & Replace(Qcdjbh, "'", "''") & "'")
            fkd_Del(YwDj_Type.Jh_zsd, Qcdjbh)
            ' A zero amount only clears the opening entry; nothing new is created.
            If je = 0 Then Return True
            '生成进货总帐
            Dim JhdZb As New _DJStruct_Jhd_ZB
            JhdZb.djbh = "QCJZ_" & gysbh
            JhdZb.Dj_Type = YwDj_Type.Jh_zsd
            JhdZb.gysbh = gysbh
            JhdZb.gyslsh = 0
            JhdZb.drlsh = 0
            JhdZb.hjsl = 0
            JhdZb.hjje = je
            JhdZb.hjyfje = 0
            JhdZb.hjql = 0
            ' The whole amount is recorded as owed, and nothing is paid or discounted.
            JhdZb.hjyfzk = je
            ' The payment deadline is set one year from today.
            JhdZb.fkqx_date = Today.AddDays(365)
            JhdZb.rq = Now
            JhdZb.gh = OC_Curr_Gh
            JhdZb.StoreName = OC_Curr_StoreName
            JhdZb.djbz = "期初建帐"
            JhdZb.th = "进货"
            JhdZb.zf = "有效"
            JhdZb.jsfs = "现金"
            JhdZb.ck = ""
            JhdZb.JgType = "记忆价格"
            JhdZb.Jqbh = OC_Curr_jqbh
            If Not JHD_ADD_ZB(JhdZb, YwDj_Type.Jh_zsd) Then Return False
            '生成付款总帐
            Dim DjFkZbStu As _DJStruct_Fkd_ZB : DjFkZbStu.djbh = "" '回传的单据编号。。空则添加付款单不成功
            DjFkZbStu.Bz = "期初建帐"
            DjFkZbStu.DjType = YwDj_Type.Jh_zsd
            DjFkZbStu.DjType_djbh = JhdZb.djbh
            DjFkZbStu.DwType = YwDj_DwType.Gys
            DjFkZbStu.DwType_Dwbh = gysbh
            DjFkZbStu.DjJe = je
            DjFkZbStu.Fkje = 0
            DjFkZbStu.Qlje = 0
            DjFkZbStu.Dec_YFkje = 0
            DjFkZbStu.StoreName = OC_Curr_StoreName
            DjFkZbStu.Jsr = OC_Curr_Gh
            DjFkZbStu.Jsfs = "现金"
            DjFkZbStu.Rq = Now
            DjFkZbStu.Jqbh = OC_Curr_jqbh : '记录付款时机器的编号
            '生成付款详情单
            Dim DjFkMxStu As _DJStruct_Fkd_mx : DjFkMxStu = Nothing
            DjFkMxStu.djbh = ""
            DjFkMxStu.Xh = 1
            DjFkMxStu.Rq = DjFkZbStu.Rq
            DjFkMxStu.Fkqx = ""
            DjFkMxStu.Zje = DjFkZbStu.DjJe '单据总金额
            DjFkMxStu.Sou_Qkje = DjFkZbStu.DjJe '单据总金额
            DjFkMxStu.BcFkje = DjFkZbStu.Fkje '本次付款金额
            DjFkMxStu.BcQlje = DjFkZbStu.Qlje
            ' With nothing paid, the remaining debt equals the amount. For example, je 500 leaves
            ' 500 owed.
            DjFkMxStu.New_Qkje = DjFkMxStu.Zje - DjFkMxStu.BcFkje - DjFkMxStu.BcQlje
            DjFkMxStu.Ywlx = DjFkZbStu.DjType
            DjFkMxStu.Ywlx_djbh = DjFkZbStu.DjType_djbh
            ' An empty number from Fkd_Add means the payment record failed. The receipt header
            ' written above is not removed.
            If Fkd_Add(DjFkZbStu, New _DJStruct_Fkd_mx() {DjFkMxStu}) = "" Then Return False
            Return True
        Catch ex As Exception
            MessageBox.Show("生成供应商的期初金额有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

End Class
