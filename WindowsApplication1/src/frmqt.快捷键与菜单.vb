' Handles keyboard shortcuts and menu commands for the retail sales form: switching between sale
' and return mode, discounts, held orders, cash in and out, members, and settings.
' Proc_ShortCutKeys turns a pressed key text into an action name through the parallel arrays
' LS_ShortCutKeys and LS_ShortCutKeys_Name. It then calls the same Click handler that the matching
' button or menu item raises. The other handlers open dialogs for points redemption, member debt
' settlement, returns against a receipt, settings and logs, and most then return focus to the
' barcode box txtbhtm. ZsSp_Row turns grid rows into free gifts and reports their old quantity and
' amount to JE_Row_Chg. Option Compare Text makes every = and <> string comparison here, and every
' Select Case on strings, case-insensitive.
Option Compare Text

Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

#Region "快捷功能键支持"
    '检查是否为快捷功能键-存在
    Private Function Check_ShortCutKyes_Use(PressKey As String) As Boolean
        ' The loop runs over the bounds of LS_ShortCutKeys_Name but reads LS_ShortCutKeys, so the
        ' two arrays must be the same length, with entry i of one matching entry i of the other.
        For i As Integer = 0 To LS_ShortCutKeys_Name.GetUpperBound(0)
            ' Under Option Compare Text this comparison ignores case anyway, so the ToUpper calls
            ' do not change the result.
            If LS_ShortCutKeys(i).ToUpper = PressKey.ToUpper Then
                Return True
            End If
        Next
        ' Returns False when no configured key text matches, including when PressKey is a key that
        ' has no action bound to it.
        Return False
    End Function

    ''' <summary>
    ''' Runs the action bound to PressKey. Alt+R is handled first and is not an exclusive branch, so
    ''' if Alt+R is also bound in the arrays, both actions run.
    ''' </summary>
    Private Sub Proc_ShortCutKeys(PressKey As String)
        '检查是否需要退出当前窗体（快捷键：Alt+R） 
        If PressKey.ToUpper = "Alt + R" Then
            '检查并退出消息显示窗体
            If btndisp_hide_btn.Visible = True And btndisp_hide_btn.Enabled = True Then
                ' The hide button is clicked only while it is both visible and enabled, so Alt+R
                ' does nothing unless the message panel is showing. Because Option Compare Text
                ' applies, the mixed-case literal above still matches the upper-cased key text.
                btndisp_hide_btn_Click(Me, Nothing)
            End If
        End If

        ' The loop does not stop at the first match, so every array entry bound to the same key
        ' runs in array order. However, any Exit Sub in a guard below leaves the whole procedure
        ' and skips the entries after it.
        For i As Integer = 0 To LS_ShortCutKeys_Name.GetUpperBound(0)
            ' A match compares only the key text; the action is chosen by the name stored at the
            ' same index, not by the key.
            If LS_ShortCutKeys(i).ToUpper = PressKey.ToUpper Then
                '点中了主键盘按钮
                Select Case LS_ShortCutKeys_Name(i)
                    ' Chg_Sale_Mode takes False for sale mode and True for return mode. Each mode
                    ' switch is refused while its radio button is disabled.
                    Case "业务模式【销售】"
                        If optxs.Enabled = False Then Exit Sub
                        Chg_Sale_Mode(False)
                    Case "业务模式【退货】"
                        If optth.Enabled = False Then Exit Sub
                        Chg_Sale_Mode(True)
                    Case "选择业务员"
                        If cmbywy.Visible = True Then
                            ' The employee list comes from the current store; the boolean argument
                            ' is passed as False here. A Nothing result leaves the salesperson box
                            ' unchanged.
                            Dim tmpdata() As String = MyYgxx.Mdl_相关函数_员工.Get_StoreName_All_Gh(Mdl_全局变量.OC_Curr_StoreName, False)
                            If tmpdata Is Nothing Then Exit Sub
                            cmbywy.Text = MyProg.Mdl_公共子程序.Selct_btn_info_RetMC(tmpdata, "选择业务员", "")
                        End If
                    Case "选择出货仓库"
                        If cmbck.Visible = True Then
                            ' The picker opens with the current warehouse text, and its cmblb text
                            ' is copied back only when the dialog returns OK.
                            Dim djinfo As New FrmSelect_Info("仓库", cmbck.Text, Nothing)
                            If djinfo.ShowDialog = Windows.Forms.DialogResult.OK Then
                                cmbck.Text = djinfo.cmblb.Text
                            End If
                        End If
                    Case "录入单据备注"
                        If cmbdjbz.Visible = True Then
                            Dim djbzinfo As New FrmSelect_Info("备注", cmbdjbz.Text, Nothing)
                            If djbzinfo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                cmbdjbz.Text = djbzinfo.cmblb.Text
                            End If
                        End If
                    Case "光标跳转到【编号/条码】框"
                        txtbhtm.Focus()
                    Case "改变打印小票状态"
                        chkprn.Checked = Not chkprn.Checked
                    Case "商品查询"
                        ' Most actions below run only when both the toolbar button and the menu
                        ' item are enabled. If either is disabled, the shortcut is ignored, so
                        ' disabling only one of them is enough to block the action.
                        If btndoc_find.Enabled = False Or MnuDoc_Find.Enabled = False Then Exit Sub
                        btndoc_find_Click(Me, Nothing)
                    Case "会员消费"
                        If btnhyk.Enabled = False Or MnuHyk.Enabled = False Then Exit Sub
                        btnhyk_Click(Me, Nothing)
                    Case "查看活动"
                        If BtnSelectHD.Enabled = False Or MnuSelectHd.Enabled = False Then Exit Sub
                        BtnSelectHD_Click(Me, Nothing)
                    Case "更改数量"
                        If btnchgSL.Enabled = False Or MnuChgSL.Enabled = False Then Exit Sub
                        btnchgSL_Click(Me, Nothing)
                    Case "单品打折"
                        If btndpzk.Enabled = False Or mnudpzk.Enabled = False Then Exit Sub
                        btndpzk_Click(Me, Nothing)
                    Case "整单打折"
                        If btnjyzk.Enabled = False Or mnujyzk.Enabled = False Then Exit Sub
                        btnjyzk_Click(Me, Nothing)
                    Case "删除商品"
                        If btndel.Enabled = False Or mnudel.Enabled = False Then Exit Sub
                        btndel_Click(Me, Nothing)
                    Case "赠送商品"
                        If BtnZsSp.Enabled = False Or MnuZsSp.Enabled = False Then Exit Sub
                        BtnZsSp_Click(Me, Nothing)
                    Case "取消交易"
                        If btnqxjy.Enabled = False Or mnuqxjy.Enabled = False Then Exit Sub
                        btnqxjy_Click(Me, Nothing)
                    Case "按单退货"
                        If BtnTh_SOu_Djbh.Enabled = False Or MNUTh_SOu_Djbh.Enabled = False Then Exit Sub
                        BtnTh_SOu_Djbh_Click(Me, Nothing)
                    Case "修改整单金额"
                        If BtnChg_ZD_Je.Enabled = False Or MnuChg_ZD_Je.Enabled = False Then Exit Sub
                        BtnChg_ZD_Je_Click(Me, Nothing)
                    Case "合计抹零"
                        If btnhjje_del_xsd.Enabled = False Or Mnuhjje_del_xsd.Enabled = False Then Exit Sub
                        btnhjje_del_xsd_Click(Me, Nothing)
                    Case "交易结算"
                        ' Checkout, calculator, settings, the function list, exit and the member
                        ' details view have no enabled check here, so their shortcuts always call
                        ' the handler.
                        BtnJs_cash_Click(Me, Nothing)
                    Case "出金"
                        If BtnCj.Enabled = False Or MnuCj.Enabled = False Then Exit Sub
                        btncj_Click(Me, Nothing)
                    Case "入金"
                        If BtnRj.Enabled = False Or MnuRj.Enabled = False Then Exit Sub
                        btnrj_Click(Me, Nothing)
                    Case "挂单"
                        If btnjygq.Enabled = False Or MnuJygq.Enabled = False Then Exit Sub
                        btnjygq_Click(Me, Nothing)
                    Case "取单"
                        If btnjytc.Enabled = False Or Mnujytc.Enabled = False Then Exit Sub
                        btnjytc_Click(Me, Nothing)
                    Case "打开钱箱"
                        If btnOpenCash.Enabled = False Or MnuOpenCash.Enabled = False Then Exit Sub
                        btnopencash_Click(Me, Nothing)
                    Case "重复打印小票"
                        If BtnRe_Prn.Enabled = False Or MnuRe_Prn.Enabled = False Then Exit Sub
                        BtnRe_Prn_Click(Me, Nothing)
                    Case "更换操作员"
                        If BtnChg_Gh.Enabled = False Or MnuChg_GH.Enabled = False Then Exit Sub
                        BtnChg_Gh_Click(Me, Nothing)
                    Case "锁住屏幕"
                        If btnLock_Screen.Enabled = False Or MnuLock_Screen.Enabled = False Then Exit Sub
                        btnlock_screen_Click(Me, Nothing)
                    Case "计算器"
                        btncomputer_Click(Me, Nothing)
                    Case "新增会员"
                        If BtnAddHy.Enabled = False Or MnuAddHy.Enabled = False Then Exit Sub
                        BtnAddHy_Click(Me, Nothing)
                    Case "查询零售记录"
                        If BtnLsjr_Find.Enabled = False Or MnuLsjr_Find.Enabled = False Then Exit Sub
                        BtnLsjr_FInd_Click(Me, Nothing)
                    Case "查询出入金记录"
                        If BtnCrjjr_Find.Enabled = False Or MnuCrjjr_Find.Enabled = False Then Exit Sub
                        BtnCrjjr_Find_Click(Me, Nothing)
                    Case "交班报表"
                        If BtnJbbb.Enabled = False Or MnuJbbb.Enabled = False Then Exit Sub
                        BtnJbbb_Click(Me, Nothing)
                    Case "设置外接设备"
                        BtnSet_Wjsb_Click(Me, Nothing)
                    Case "设置零售参数"
                        BtnSet_Para_Click(Me, Nothing)
                    Case "表格设置"
                        BtnSet_Table_Click(Me, Nothing)
                    Case "功能列表"
                        btnother_Click(Me, Nothing)
                    Case "退出零售"
                        btnexit_Click(Me, Nothing)
                    Case "积分换购"
                        If BtnUseHyJf.Enabled = False Or MnuUseHyJf.Enabled = False Then Exit Sub
                        BtnUseHyJf_Click(Me, Nothing)
                    Case "查看会员详情"
                        lbhy_info_click(Me, Nothing)
                    Case "会员欠款结算"
                        If BtnHy_Lsqk_Js.Enabled = False Or MnuHy_Lsqk_Js.Enabled = False Then Exit Sub
                        BtnHy_Lsqk_Js_Click(Me, Nothing)
                    Case "更改会员密码"
                        If BtnHy_Chg_pass.Enabled = False Or MnuHy_Chg_Pass.Enabled = False Then Exit Sub
                        BtnHy_Chg_pass_Click(Me, Nothing)
                    Case "新增商品"
                        If Btnaddsp.Enabled = False Or MnuAddsp.Enabled = False Then Exit Sub
                        Btnaddsp_Click(Me, Nothing)
                End Select

            End If
        Next

    End Sub

#End Region

    '积分换购
    Private Sub BtnUseHyJf_Click(sender As Object, e As System.EventArgs) Handles BtnUseHyJf.Click, MnuUseHyJf.Click
        ' Any exception while building or filling the redemption form, including reading a grid
        ' cell whose Value is Nothing, ends up in the message box below.
        Try
            '显示积分换购窗体,并自动填充已有的部分信息
            Dim frm As New frmhyxx_jf_use(False)
            ' The form is shown only if it was not already disposed when it was created.
            If frm Is Nothing OrElse frm.IsDisposed = True Then
                Exit Sub
            Else
                ' Show is modeless, so this form stays usable while the redemption form is open,
                ' and the fields are filled after it appears.
                frm.Show()

                ' When a member card number is shown, it is copied over and Get_Hyxx is called
                ' before focus moves to the points box. With no card, the member fields stay
                ' empty.
                If lbhykh.Text <> "" Then
                    frm.txthykh.Text = lbhykh.Text
                    frm.Get_Hyxx()
                    frm.txtjf.Focus()
                End If

                '先添加零售已有的记录
                If DGV.Rows.Count > 0 Then
                    For i As Integer = 0 To DGV.Rows.Count - 1
                        ' The redemption form has exactly four fixed item slots, so only the first
                        ' four grid rows are copied and any further rows are ignored.
                        If i >= 4 Then Exit For
                        Select Case i
                            Case 0
                                ' Each slot receives code, colour, size, quantity and name from
                                ' the named grid columns; slot n takes row n-1.
                                frm.lbspbh1.Text = DGV.Rows(i).Cells("商品编号").Value.ToString
                                frm.lbspys1.Text = DGV.Rows(i).Cells("颜色").Value.ToString
                                frm.lbspcm1.Text = DGV.Rows(i).Cells("尺码").Value.ToString
                                frm.txtSL1.Text = DGV.Rows(i).Cells("数量").Value.ToString
                                frm.lbspinfo1.Text = DGV.Rows(i).Cells("商品名称").Value.ToString
                            Case 1
                                frm.lbspbh2.Text = DGV.Rows(i).Cells("商品编号").Value.ToString
                                frm.lbspys2.Text = DGV.Rows(i).Cells("颜色").Value.ToString
                                frm.lbspcm2.Text = DGV.Rows(i).Cells("尺码").Value.ToString
                                frm.txtSL2.Text = DGV.Rows(i).Cells("数量").Value.ToString
                                frm.lbspinfo2.Text = DGV.Rows(i).Cells("商品名称").Value.ToString
                            Case 2
                                frm.lbspbh3.Text = DGV.Rows(i).Cells("商品编号").Value.ToString
                                frm.lbspys3.Text = DGV.Rows(i).Cells("颜色").Value.ToString
                                frm.lbspcm3.Text = DGV.Rows(i).Cells("尺码").Value.ToString
                                frm.txtSL3.Text = DGV.Rows(i).Cells("数量").Value.ToString
                                frm.lbspinfo3.Text = DGV.Rows(i).Cells("商品名称").Value.ToString
                            Case 3
                                frm.lbspbh4.Text = DGV.Rows(i).Cells("商品编号").Value.ToString
                                frm.lbspys4.Text = DGV.Rows(i).Cells("颜色").Value.ToString
                                frm.lbspcm4.Text = DGV.Rows(i).Cells("尺码").Value.ToString
                                frm.txtSL4.Text = DGV.Rows(i).Cells("数量").Value.ToString
                                frm.lbspinfo4.Text = DGV.Rows(i).Cells("商品名称").Value.ToString
                        End Select

                    Next
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("积分换购操作失败！" & vbCrLf & ex.Message)
        End Try
    End Sub


    Private Sub BtnHy_Lsqk_Js_Click(sender As Object, e As System.EventArgs) Handles BtnHy_Lsqk_Js.Click, MnuHy_Lsqk_Js.Click
        '执行欠款结算
        Dim frm As New Frmqt_Hy_Lsqk_Js(lbhykh.Text)
        ' The member card text is passed even when it is empty, and focus goes back to the barcode
        ' box only after the modal dialog closes.
        frm.ShowDialog()
        txtbhtm.Focus()
    End Sub

    Private Sub Timer_time_Tick(sender As Object, e As System.EventArgs) Handles Timer_time.Tick
        ' The title is rebuilt from scratch on every tick, so the held-order suffix below is never
        ' appended twice.
        lbmain.Text = Mdl_全局变量.Loc_Str_QTLS_Window_Text
        ' The title is the base text, five spaces, a timestamp such as 2000-01-01 09:30:00, five
        ' spaces, and then the offline or online sales mode label.
        Me.Text = Mdl_全局变量.Loc_Str_QTLS_Window_Text & Microsoft.VisualBasic.Space(5) & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & Microsoft.VisualBasic.Space(5) & IIf(OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag, "断网销售", "连机销售")
        '显示当前的挂单笔数
        If MyQTLS.Mdl_QTLS.JYGQ_TotalNum > 0 Then
            ' For example, with JYGQ_TotalNum at 2 the title ends with five spaces followed by
            ' 挂单:2笔; with zero held orders no suffix is added.
            Me.Text = Text & Microsoft.VisualBasic.Space(5) & "挂单:" & MyQTLS.Mdl_QTLS.JYGQ_TotalNum & "笔"
        End If
    End Sub
    '帮助信息
    Private Sub MnuHelp_Click(sender As System.Object, e As System.EventArgs) Handles MnuHelp.Click
        MyProg.Mdl_公共子程序.Show_Help("前台零售")
    End Sub

    '下载网络信息
    Private Sub MnuOfflineSale_Down_Click(sender As Object, e As System.EventArgs) Handles MnuOfflineSale_Down.Click
        OffLineSale.Mdl_断网销售.Down_Info(True, True)
    End Sub
    '上传断网数据
    Private Sub MnuOfflineSale_Upload_Click(sender As System.Object, e As System.EventArgs) Handles MnuOfflineSale_Upload.Click
        OffLineSale.Mdl_断网销售.Upload_Data(False, True)
    End Sub

    Private Sub Timer_OfflineSale_Tick(sender As Object, e As System.EventArgs) Handles Timer_OfflineSale.Tick

    End Sub
    '根据销售单号退货
    Private Sub BtnTh_SOu_Djbh_Click(sender As Object, e As System.EventArgs) Handles BtnTh_SOu_Djbh.Click, MNUTh_SOu_Djbh.Click
        Dim frm1 As New frmselect_djbh
        ' The picker is limited to the retail receipt type (YwDj_Type.Lsd).
        frm1.Set_DjType = Mdl_全局变量.YwDj_Type.Lsd
        If frm1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim frm2 As New Frmqt_dj_info
            ' The chosen receipt number is loaded into the receipt view, which handles the return
            ' against that receipt.
            frm2.Load_Dj(frm1.Txtdjbh.Text)
            frm2.ShowDialog()
        End If
        ' This runs whether or not a receipt was chosen: if return mode cannot be selected,
        ' TH_Flag is cleared so the sale does not stay flagged as a return.
        If optth.Enabled = False Then
            TH_Flag = False
        End If
        txtbhtm.Focus()
    End Sub

    '软件升级
    Private Sub MnuSoft_Update_Click(sender As Object, e As System.EventArgs) Handles MnuSoft_Update.Click
        ' Using disposes the update form as soon as its modal dialog closes.
        Using frm As New FrmSet_SoftUpdate
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub MnuAbout_Click(sender As Object, e As System.EventArgs) Handles MnuAbout.Click
        Dim frm As New frmabout
        frm.ShowDialog()
        txtbhtm.Focus()
    End Sub
    '系统记录
    Private Sub MnuSys_Rec_Click(sender As Object, e As System.EventArgs) Handles MnuSys_Rec.Click
        Dim frm As New frmreport_sysrec
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        Else
            frm.ShowDialog()
            txtbhtm.Focus()
        End If
    End Sub

    '设置打印小票属性
    Private Sub MnuPrnSet_Click(sender As Object, e As System.EventArgs) Handles MnuPrnSet.Click
        Dim frm As New frmset_prn
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        Else
            frm.ShowDialog()
            txtbhtm.Focus()
        End If
    End Sub


    '设置运营公司信息(只能更改资料,不可以清空重置)
    Private Sub mnuset_gsxx_Click(sender As Object, e As System.EventArgs) Handles mnuset_gsxx.Click
        Dim frm As New FrmSet_gsxx(True)
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        Else
            frm.ShowDialog()
        End If
    End Sub

    '赠送一行商品
    Private Sub BtnZsSp_Click(sender As Object, e As System.EventArgs) Handles BtnZsSp.Click, MnuZsSp.Click
        ' Focus returns to the barcode box whether the gift was applied, refused or cancelled.
        ZsSp_Row()
        txtbhtm.Focus()
    End Sub
    ''' <summary>
    ''' 赠送一行商品
    ''' </summary>
    Private Sub ZsSp_Row()
        ' An operator without the gift permission must pass the frmenter authorisation dialog for
        ' that permission, and anything other than OK cancels the action.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_赠送商品", False, "") = False Then
            Dim frm As New frmenter("零售_赠送商品")
            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        If MessageBox.Show("您确认要赠送商品吗？" & vbCrLf & "注:已参加活动的商品不可以赠送！", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Done_Flag records whether at least one row was turned into a gift, and it decides
        ' whether the current-row fallback and the final refresh run.
        Dim Done_Flag As Boolean = False
        '按照从后到前的方式,逐个循环
        For i As Integer = Me.DGV.Rows.Count - 1 To 0 Step -1
            ' Every selected row is processed, walking from the last row to the first; rows are
            ' not removed, so the order affects only the order of log entries.
            If Me.DGV.Rows(i).Selected = True Then
                '已选中
                '额外添加日志
                If DGV.Rows(i).Cells("活动类型").Value.ToString = "" Then
                    ' Only rows with no activity type qualify. A row already marked 赠送商品 is
                    ' skipped, so gifting the same row twice has no effect.
                    Dim cur_Sl, cur_Je As Decimal
                    ' Quantity and amount are read before the amount is zeroed, because JE_Row_Chg
                    ' needs the old values.
                    cur_Sl = CDec(DGV.Rows(i).Cells("数量").Value)
                    cur_Je = CDec(DGV.Rows(i).Cells("金额").Value)
                    DGV.Rows(i).Cells("单价").Value = 0
                    DGV.Rows(i).Cells("金额").Value = 0
                    DGV.Rows(i).Cells("活动名称").Value = "赠送商品"
                    DGV.Rows(i).Cells("活动类型").Value = "赠送商品"
                    MyProg.Mdl_公共子程序.Sysrec_Add(Date.Now, Mdl_全局变量.OC_Curr_Gh, "前台零售-赠送商品-商品编号:" & DGV.Rows(i).Cells("商品编号").Value.ToString)
                    ' For example, a row with quantity 2 and amount 50 ends with unit price and
                    ' amount 0 and is passed as JE_Row_Chg(3, row, 2, 50), with mode 3 used for
                    ' gifts here.
                    JE_Row_Chg(3, DGV.Rows(i), cur_Sl, cur_Je)
                    Done_Flag = True
                End If
            End If
        Next

        ' The current row is used only when no selected row qualified. If it also carries an
        ' activity type, nothing changes and the no-selection message is shown.
        If Done_Flag = False Then
            ' If there is no current row, such as in an empty grid, this branch is skipped and the
            ' message below appears.
            If DGV.CurrentRow Is Nothing = False Then
                If DGV.CurrentRow.Cells("活动类型").Value.ToString = "" Then
                    ' Here the log entry is written before the cells change, while the loop above
                    ' writes it after; the logged text is the same in both cases.
                    MyProg.Mdl_公共子程序.Sysrec_Add(Date.Now, Mdl_全局变量.OC_Curr_Gh, "前台零售-赠送商品-商品编号:" & DGV.CurrentRow.Cells("商品编号").Value.ToString)
                    Dim cur_Sl, cur_Je As Decimal
                    cur_Sl = CDec(DGV.CurrentRow.Cells("数量").Value)
                    cur_Je = CDec(DGV.CurrentRow.Cells("金额").Value)
                    DGV.CurrentRow.Cells("单价").Value = 0
                    DGV.CurrentRow.Cells("金额").Value = 0
                    DGV.CurrentRow.Cells("活动名称").Value = "赠送商品"
                    DGV.CurrentRow.Cells("活动类型").Value = "赠送商品"
                    JE_Row_Chg(3, DGV.CurrentRow, cur_Sl, cur_Je)
                    Done_Flag = True
                End If
            End If
        End If
        If Done_Flag = True Then
            ' The row numbers are rewritten and the customer display is sent the total from
            ' txthjje, so txthjje must hold text that CDec can convert.
            Class_Dgv.OC_Dgv_XH_rewrite()
            MyDevice.Mdl_硬件接口.Pd_Disp("总计", "", 0, CDec(txthjje.Text), 0)
        Else
            ' This message also appears when rows were selected but all of them already belonged
            ' to an activity.
            MsgBox("您还没有选中商品，请点击表格选择商品！")
        End If
    End Sub

    ''' <summary>
    ''' Focus is moved only when the barcode box is both enabled and visible; otherwise the call
    ''' does nothing.
    ''' </summary>
    Private Sub TxtBhTm_SetFocus()
        If txtbhtm.Enabled = True And txtbhtm.Visible = True Then
            txtbhtm.Focus()
        End If
    End Sub
End Class
