Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg

''' <summary>Activities, vouchers and promotion prices at the till; pay settings and offline settings.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PromoTests
    ''' <summary>
    ''' Several tests assert absolute counts such as count(*) = 0 on whole tables, so they rely on
    ''' each test starting from the same state that this setup produces.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub Voucher_Add_Find_Change_Delete()
        Dim M = FzMain.Main()
        ' The handler for the voucher input window is registered before the menu click that opens
        ' it. It enters number Q001, amount 50 and minimum spend 200, adds the voucher and closes
        ' the window.
        Dlg(Of frmdjj_input)(Sub(D)
                                 D.txtjhm.Text = "Q001" : D.txtje.Text = "50" : D.txtminje.Text = "200"
                                 D.BtnAdd.PerformClick()
                                 D.Close()
                             End Sub)
        M.新增代金券ToolStripMenuItem.PerformClick()
        Fz.Pump(100)
        ' The new row must hold the entered amount 50, with state 正常 and 券生成方式 手工新增 for a voucher
        ' added by hand.
        Assert.That(N("select 金额 from 代金券 where 券号码='Q001' and 状态='正常' and 券生成方式='手工新增'"), [Is].EqualTo(50))
        Dim F = FzMain.Click_Open(Of frmdjj_find)(M.查询代金券ToolStripMenuItem)
        F.txtjhm.Text = "Q001" : F.BtnFind.PerformClick()
        Assert.That(F.DGV.Rows(0).Cells("券号码").Value, [Is].EqualTo("Q001"))
        ' A second handler answers the same input window type when the find window's change button
        ' reopens it for Q001. Only the amount is changed, to 80.
        Dlg(Of frmdjj_input)(Sub(D)
                                 D.txtje.Text = "80"
                                 D.BtnChg.PerformClick()
                             End Sub)
        ' The change button works on the grid's current cell, so row 0 (the Q001 row found above)
        ' is made current first.
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("券号码")
        F.btnchg.PerformClick()
        Assert.That(N("select 金额 from 代金券 where 券号码='Q001'"), [Is].EqualTo(80))
        ' The Yes is enqueued before the delete click, which asks for confirmation.
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Deletion is driven by the selected rows rather than the current cell, so the selection
        ' is reduced to row 0 alone.
        F.DGV.ClearSelection() : F.DGV.Rows(0).Selected = True
        F.BtnDel.PerformClick()
        ' The whole table is counted, so the single voucher created by this test must be gone.
        Assert.That(N("select count(*) from 代金券"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Voucher_Use_Rules()
        ' Voucher Q2 holds 30, needs a spend of at least 100, and is valid from yesterday to
        ' tomorrow. 累计扣款 lets it be drawn down over several orders.
        Dim D As New Class_djj._Djj With {.Mc = "券", .Jhm = "Q2", .Je = 30, .Syfs = "累计扣款", .Start_Rq = Now.AddDays(-1), .End_Rq = Now.AddDays(1), .Min_Xfje = 100}
        Assert.That(Class_djj.Djj_Add(D), [Is].True)
        ' below the minimum spend, then more than the voucher holds: refused, nothing changes
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 99, 10, ""), [Is].False)
        ' A spend of 150 passes the minimum of 100, but drawing 31 exceeds the 30 on the voucher.
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 150, 31, ""), [Is].False)
        ' 累计扣款 keeps the rest on the voucher; spending it all marks it used
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 150, 10, ""), [Is].True)
        ' Order L1 draws 10, so 30 - 10 = 20 stays on the voucher with its state still 正常.
        Assert.That(N("select 金额 from 代金券 where 券号码='Q2' and 状态='正常'"), [Is].EqualTo(20))
        ' Order L2 draws the remaining 20, taking the balance from 20 to 0. The voucher is then
        ' marked 已使用, as the next check shows.
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L2", 150, 20, ""), [Is].True)
        Assert.That(Fz.Q("select 状态 from 代金券 where 券号码='Q2'"), [Is].EqualTo("已使用"))
        ' Once the voucher is used, even a draw of 1 on a qualifying spend is refused.
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L3", 150, 1, ""), [Is].False)
    End Sub

    <Test> Public Sub Define_Spend_And_Save_Activity_And_Delete_It()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmqt_hd)(M.零售活动定义ToolStripMenuItem)
        ' The activity editor is answered with name 满100减20, threshold 100 and reduction 20, and
        ' then saved.
        Dlg(Of frmqt_hd_input)(Sub(H)
                                   H.txthdmc.Text = "满100减20" : H.txtmzje.Text = "100" : H.txthdje.Text = "20"
                                   H.btnsave.PerformClick()
                               End Sub)
        ' The add menu's entries are matched by text; the one equal to LSHD.MJJE opens the
        ' spend-reduction editor handled above.
        F.ContextMenuStrip_add.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = Mdl_全局变量.LSHD.MJJE).PerformClick()
        ' The check accepts either 20 or 100 as the stored 活动金额 of the new 满减 row.
        Assert.That(N("select 活动金额 from 零售活动 where 活动名称='满100减20' and 活动类型='" & Mdl_全局变量.LSHD.MJJE & "'"), [Is].EqualTo(20).Or.EqualTo(100))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' The delete works on the current row, which is set to the only activity shown before the
        ' confirmation is answered Yes.
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("活动名称")
        F.BtnDel.PerformClick()
        Assert.That(N("select count(*) from 零售活动"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Pay_Settings_Saved_And_Read_Back()
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        ' Set_CurFrm switches the panel to the Alipay page. That page is then looked up among
        ' panset's child controls, because it is hosted there as a control.
        S.Set_CurFrm(S.btnzfbpay)
        Dim Z = S.panset.Controls.OfType(Of frmset_pay_zfb).First
        Z.txtzfbzh.Text = "shop@alipay"
        Z.Btnsave.PerformClick()
        S.Set_CurFrm(S.btnwxpay)
        Dim W = S.panset.Controls.OfType(Of frmset_pay_wx).First
        W.txtsub_mchid.Text = "1900001"
        W.Btnsave.PerformClick()
        ' The in-memory values are blanked before Read_sysinfo, so the asserts can only pass if
        ' both values were saved and are read back from storage.
        ZFB_config.Config.sj_Zfbzh = "" : WxPayAPI.WxPayConfig.SUB_MCHID = ""
        Read_sysinfo()
        Assert.That(ZFB_config.Config.sj_Zfbzh, [Is].EqualTo("shop@alipay"))
        Assert.That(WxPayAPI.WxPayConfig.SUB_MCHID, [Is].EqualTo("1900001"))
    End Sub

    <Test> Public Sub Offline_Settings_Saved_And_Refused_On_Local_Db()
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.Set_CurFrm(S.BtnOfflineSale)
        Dim O = S.panset.Controls.OfType(Of FrmSet_OffLineSale).First
        ' Choosing the Down_Date option is expected to be read back below as download mode 2.
        O.OptOffLineSale_Down_Date.Checked = True
        O.Btnsave.PerformClick()
        Assert.That(Fz.Msgs.Last, [Is].EqualTo("保存完成！"))
        ' The mode is forced to 1 first, so finding 2 afterwards shows that read_gsxx loaded the
        ' saved choice.
        OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode = 1
        read_gsxx()
        Assert.That(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode, [Is].EqualTo(2))
        ' Turning offline sale on and saving on this database leaves LOC_Int_OffLineSale_Use at 0,
        ' which means the request was refused.
        O.chkOffLineSale_Use.Checked = True
        O.Btnsave.PerformClick()
        Assert.That(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use, [Is].EqualTo(0))
    End Sub

#Region "till"
    ''' <summary>
    ''' The product is created with one colour/size pair 均色/均码, with retail and member price both
    ''' Lsj and retail discount 1. It has 10 units at 总仓, so a single sale never runs short of
    ''' stock.
    ''' </summary>
    Private Sub Mk_Sp(ByVal Spbh As String, ByVal Lsj As Decimal)
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,成本单价,单位,使用) values ('" & Spbh & "','品" & Spbh & "','均色','均码','均色','均码'," & Lsj & "," & Lsj & ",1,0,'件',1)")
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','" & Spbh & "','均色','均码',10)")
    End Sub

    ''' <summary>
    ''' The till is opened from the main window's retail menu, and each code is rung in the order
    ''' given. A code repeated in the list is rung again.
    ''' </summary>
    Private Function Till(ParamArray Spbh() As String) As frmqt
        Dim F = FzMain.Click_Open(Of frmqt)(FzMain.Main().前台零售ToolStripMenuItem1)
        For Each B In Spbh
            FzMain.Ring(F, B)
        Next
        Return F
    End Function

    ''' <summary>Checks out paying with one method (the barcode window gets Fkm); the dialog is cancelled when refused.</summary>
    Private Sub Checkout(ByVal F As frmqt, ByVal Jsfs As String, ByVal Je As Decimal, Optional ByVal Kh As String = "", Optional ByVal Fkm As String = "")
        ' Seen keeps the handler from acting more than once on the same form instance.
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Not Seen.Add(D) Then Exit Sub
                          ' The work is posted with BeginInvoke, so it runs after the dialog has
                          ' finished the message currently being handled, rather than inside the
                          ' code that is showing it.
                          D.BeginInvoke(New MethodInvoker(Sub()
                                                              If TypeOf D Is frmqt_jywc Then
                                                                  Dim J = CType(D, frmqt_jywc)
                                                                  ' A single payment line is filled in: method Jsfs,
                                                                  ' amount Je, and Kh as the card or voucher number,
                                                                  ' which the voucher checkout uses.
                                                                  J.cmbjsfs1.SelectedItem = Jsfs : J.txtje1.Text = CStr(Je) : J.txtkh1.Text = Kh
                                                                  J.btnok.PerformClick()
                                                                  ' If OK left DialogResult at None, the payment was
                                                                  ' not accepted. Cancelling closes the modal dialog
                                                                  ' so checkout returns and the sale stays open on the
                                                                  ' till.
                                                                  If J.DialogResult = DialogResult.None Then J.btncancel.PerformClick()
                                                              ElseIf TypeOf D Is frmpay_input_fkm Then
                                                                  ' The payment-code window receives Fkm, the code a
                                                                  ' barcode payment sends on.
                                                                  CType(D, frmpay_input_fkm).txtfkm.Text = Fkm : CType(D, frmpay_input_fkm).btnok.PerformClick()
                                                              ElseIf TypeOf D Is frmqt_zl Then
                                                                  ' The change window is simply closed.
                                                                  D.Close()
                                                              End If
                                                          End Sub))
                      End Sub
        ' The OnClick found on the form's type is Control's protected method, so invoking it on
        ' BtnJs_Cash raises that button's Click without PerformClick.
        F.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.BtnJs_Cash, {EventArgs.Empty})
        Fz.Pump(100)
    End Sub

    ''' <summary>A 满减 activity defined in its editor, as 零售活动定义 > 新增 opens it.</summary>
    Private Sub Def_Mj(ByVal Mc As String, ByVal Mz As Decimal, ByVal Je As Decimal, Optional ByVal OnlyHy As Boolean = False, Optional ByVal Days As Integer = 0)
        Dim F = FzMain.Click_Open(Of frmqt_hd)(FzMain.Main().零售活动定义ToolStripMenuItem)
        Dlg(Of frmqt_hd_input)(Sub(H)
                                   ' OnlyHy ticks the member-only box, so the activity applies
                                   ' only when a member card is on the till.
                                   H.txthdmc.Text = Mc : H.txtmzje.Text = CStr(Mz) : H.txthdje.Text = CStr(Je) : H.chkonlyhy.Checked = OnlyHy
                                   ' When Days is nonzero, the validity runs from now+Days-1 to
                                   ' now+Days. For example, Days = -3 gives a window from four
                                   ' days ago to three days ago, which is already over. Days = 0
                                   ' keeps the editor's default dates.
                                   If Days <> 0 Then H.DTPrq1.Value = Now.AddDays(Days - 1) : H.DTPrq2.Value = Now.AddDays(Days)
                                   H.btnsave.PerformClick()
                               End Sub)
        F.ContextMenuStrip_add.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = Mdl_全局变量.LSHD.MJJE).PerformClick()
        ' The definition window is closed, so the next Def_Mj call opens a fresh one.
        F.Close()
    End Sub
#End Region

    <Test> Public Sub Spend_Reduction_Applied_At_Checkout_And_Saved()
        ' A1 at 90 plus B1 at 60 makes 150, which passes the 100 threshold, so 20 comes off and
        ' 130 is due.
        Mk_Sp("A1", 90) : Mk_Sp("B1", 60)
        Def_Mj("满100减20", 100, 20)
        Dim F = Till("A1", "B1")
        Checkout(F, "现金", 130)
        ' A completed sale empties the till grid. The collected messages are attached to explain a
        ' failure.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(N("select 合计金额 from 零售总表"), [Is].EqualTo(130))
        Assert.That(N("select sum(金额) from 零售明细表"), [Is].EqualTo(130))
        ' The 20 is spread over the lines by amount: A1 takes 20 × 90/150 = 12, giving 90 - 12 =
        ' 78. B1 takes 8, giving 60 - 8 = 52. Together that is 78 + 52 = 130.
        Assert.That(N("select 金额 from 零售明细表 where 商品编号='A1' and 活动名称='满100减20'"), [Is].EqualTo(78))
        Assert.That(N("select sum(金额) from 出入金记录"), [Is].EqualTo(130))
    End Sub

    <Test> Public Sub Spend_Reduction_Limits_And_Precedence()
        ' One item at 250 meets every threshold defined below, so only the other limits decide
        ' which activity wins.
        Mk_Sp("A1", 250)
        Def_Mj("满100减20", 100, 20)
        Def_Mj("满200减50", 200, 50)
        Def_Mj("会员满200减80", 200, 80, OnlyHy:=True)
        Def_Mj("过期满100减90", 100, 90, Days:=-3)
        Def_Mj("分店满100减95", 100, 95)
        ' The 95 reduction is limited to store 分店X and the 90 one has expired. Without a member
        ' card, the 80 one is also ruled out, which leaves 20 and 50.
        CNmain.RunSql("update 零售活动 set 活动范围='::分店X::' where 活动名称='分店满100减95'")
        Dim F = Till("A1")
        Dim Mc As String = "", Je As Decimal
        ' the largest reduction whose threshold, time, store and member limits are met; only one applies
        Assert.That(MyHD.Mdl_零售活动.Check_MjHD(F, Mc, Je), [Is].True)
        Assert.That(Mc & "/" & Je, [Is].EqualTo("满200减50/50"))
        ' With member card V1 on the till, the member-only 80 becomes the largest reduction that
        ' qualifies.
        F.lbhykh.Text = "V1"
        MyHD.Mdl_零售活动.Check_MjHD(F, Mc, Je)
        Assert.That(Mc & "/" & Je, [Is].EqualTo("会员满200减80/80"))
        ' The card is cleared and the till is put in return mode through TH_Flag.
        F.lbhykh.Text = "" : F.TH_Flag = True
        Assert.That(MyHD.Mdl_零售活动.Check_MjHD(F, Mc, Je), [Is].False, "no reduction on a return")
    End Sub

    <Test> Public Sub Barcode_Payment_At_Checkout_Refused_Sale_Stays_Open()
        Mk_Sp("A1", 100)
        Try
            ' An Alipay account and app id are set so checkout goes down the Alipay barcode path.
            ' The Finally block blanks them again for later tests.
            ZFB_config.Config.sj_Zfbzh = "shop@alipay" : ZFB_config.Config.appId = "app"
            Dim F = Till("A1")
            Checkout(F, "支付宝", 100, Fkm:="2812345678901234")
            ' Last_Fkm shows that the code typed into the payment-code window reached the barcode
            ' pay call.
            Assert.That(ZFB_F2FPay.ZFB_BarcodePay.Last_Fkm, [Is].EqualTo("2812345678901234"))
            Assert.That(Fz.Msgs.Any(Function(m) m.StartsWith("支付失败")), [Is].True, String.Join("|", Fz.Msgs))
            ' After a refused payment no sale header is written, and the item is still on the
            ' till.
            Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0))
            Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Finally
            ZFB_config.Config.sj_Zfbzh = "" : ZFB_config.Config.appId = ""
        End Try
    End Sub

    <Test> Public Sub Paid_Barcode_Checkout_Whose_Save_Fails_Is_Reported()
        Mk_Sp("A1", 100)
        ' WeChat pay settings are filled in, and MicroPay is told to answer that the payment was
        ' made. The Finally block turns this answer off and blanks APPID.
        WxPayAPI.WxPayConfig.APPID = "a" : WxPayAPI.WxPayConfig.MCHID = "m" : WxPayAPI.WxPayConfig.KEY = "k" : WxPayAPI.WxPayConfig.BODY = "b"
        WxPayAPI.MicroPay.Test_Set_Answer_Paid(True)
        Try
            Dim F = Till("A1")
            ' Dropping the detail table makes saving fail after the money has been taken.
            CNmain.RunSql("drop table 零售明细表") ' the sale cannot be written
            Checkout(F, "微信", 100, Fkm:="131234567890")
            ' The message must report the WeChat amount already collected, 100, because the sale
            ' itself could not be written.
            Assert.That(Fz.Msgs, Has.Some.Contains("微信已收款 100"), String.Join("|", Fz.Msgs))
            Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0))
        Finally
            WxPayAPI.MicroPay.Test_Set_Answer_Paid(False) : WxPayAPI.WxPayConfig.APPID = ""
        End Try
    End Sub

    <Test> Public Sub Voucher_Used_At_Checkout()
        Mk_Sp("A1", 100)
        ' Voucher Q9 holds 120 and has no minimum spend, so it can cover a 100 sale with 20 left
        ' over.
        Class_djj.Djj_Add(New Class_djj._Djj With {.Mc = "券", .Jhm = "Q9", .Je = 120, .Syfs = "累计扣款", .Start_Rq = Now.AddDays(-1), .End_Rq = Now.AddDays(1), .Min_Xfje = 0})
        Dim F = Till("A1")
        Checkout(F, "代金券", 100, Kh:="Q9")
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(N("select 金额 from 代金券 where 券号码='Q9' and 状态='正常'"), [Is].EqualTo(20))
        ' The cash record stores the voucher as the payment method, together with the amount
        ' drawn.
        Assert.That(CStr(Fz.Q("select 结算方式||'/'||金额 from 出入金记录")), [Is].EqualTo("代金券/100"))
    End Sub

    <Test> Public Sub Promotion_Document_Price_At_Till_Within_Its_Quantity()
        Mk_Sp("A1", 100)
        ' Barcode 69A1 maps to A1's only colour/size, so typing it in the promotion document adds
        ' that item.
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('69A1','A1','均色','均码')")
        Dim Fd = FzMain.Click_Open(Of frmset_spcx_find)(FzMain.Main().商品促销管理ToolStripMenuItem)
        Dlg(Of frmset_spcx_dj)(Sub(D)
                                   D.TxtSpbh.Text = "69A1"
                                   ' Enter is raised through the protected OnKeyDown by
                                   ' reflection, which makes the document look up the code and add
                                   ' a row.
                                   D.TxtSpbh.GetType.GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D.TxtSpbh, {New KeyEventArgs(Keys.Enter)})
                                   D.DGV.Rows(0).Cells("单价").Value = 80
                                   Fz.Answers.Enqueue(DialogResult.Yes)
                                   D.BtnSave.PerformClick()
                                   D.Close()
                               End Sub)
        Fd.btnadd.PerformClick()
        Fz.Pump(100)
        ' Price × quantity of 80 means one unit at promotion price 80 was saved.
        Assert.That(N("select 单价*数量 from 商品促销单明细表 where 商品编号='A1'"), [Is].EqualTo(80), String.Join("|", Fz.Msgs))
        Dim F = Till("A1")
        ' The till prices A1 at the promotion's 80 instead of its retail price of 100.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D))
        Checkout(F, "现金", 80)
        Assert.That(N("select 金额 from 零售明细表"), [Is].EqualTo(80))
        Assert.That(N("select 已销售数量 from 商品促销单明细表"), [Is].EqualTo(1))
        ' The promotion allowed one unit and that unit is sold, so a new till rings A1 at the full
        ' 100. The new till is the last frmqt among the open forms.
        Till("A1")
        Assert.That(CDec(Application.OpenForms.OfType(Of frmqt).Last.txthjje.Text), [Is].EqualTo(100D), "promotion quantity used up")
    End Sub

    <Test> Public Sub Item_Discount_Activity_Applied_When_Rung_Up()
        Mk_Sp("A1", 100)
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('69A1','A1','均色','均码')")
        Dim Fh = FzMain.Click_Open(Of frmqt_hd)(FzMain.Main().零售活动定义ToolStripMenuItem)
        Dlg(Of frmqt_hd_input_kbxs)(Sub(H)
                                        H.txthdmc.Text = "八折"
                                        H.TxtSpbh.Text = "69A1"
                                        H.TxtSpbh.GetType.GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(H.TxtSpbh, {New KeyEventArgs(Keys.Enter)})
                                        ' Price 100 with discount 0.8 gives 100 × 0.8 = 80 per
                                        ' unit while the activity runs.
                                        H.DGV.Rows(0).Cells("单价").Value = 100 : H.DGV.Rows(0).Cells("折扣").Value = 0.8D
                                        H.BtnSave.PerformClick()
                                    End Sub)
        ' The add menu's entry matching LSHD.DPZK opens the item-discount editor handled above.
        Fh.ContextMenuStrip_add.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = Mdl_全局变量.LSHD.DPZK).PerformClick()
        Fz.Pump(100)
        Dim F = Till("A1")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D), String.Join("|", Fz.Msgs))
        Checkout(F, "现金", 80)
        ' The saved detail line carries both the discounted amount and the activity name.
        Assert.That(CStr(Fz.Q("select 金额||'/'||活动名称 from 零售明细表")), [Is].EqualTo("80/八折"))
    End Sub

    <Test> Public Sub Return_Of_Sold_Out_Promotion_Item_Lowers_Sold_Count()
        Mk_Sp("A1", 100)
        Dim Fmt = "yyyy-MM-dd HH:mm:ss"
        ' Promotion CX1 runs from yesterday to tomorrow for all stores, is valid, is not
        ' member-only, and has a total quantity of 1 with none sold.
        CNmain.RunSql("insert into 商品促销单总表 (单据编号,日期,起始时间,终止时间,促销门店,有效,只限会员参加,合计数量,合计已销售数量) values ('CX1','" & Now.ToString(Fmt) & "','" & Now.AddDays(-1).ToString(Fmt) & "','" & Now.AddDays(1).ToString(Fmt) & "',':所有门店:',1,0,1,0)")
        ' One unit of A1 at 80, so a single sale uses it up.
        CNmain.RunSql("insert into 商品促销单明细表 (单据编号,商品编号,颜色,尺码,数量,已销售数量,单价,折扣) values ('CX1','A1','均色','均码',1,0,80,1)")
        Dim F = Till("A1")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D))
        Checkout(F, "现金", 80)
        Assert.That(N("select 已销售数量 from 商品促销单明细表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        ' optth's OnClick is raised by reflection to put the till into return mode before A1 is
        ' rung again.
        F.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.optth, {EventArgs.Empty})
        FzMain.Ring(F, "A1")
        ' The amount paid is the total the till shows for the return.
        Checkout(F, "现金", CDec(F.txthjje.Text))
        Assert.That(N("select count(*) from 零售总表 where 退货='退货'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        ' The return gives the unit back: the detail's sold count goes from 1 to 0 and the header
        ' total follows.
        Assert.That(N("select 已销售数量 from 商品促销单明细表"), [Is].EqualTo(0), "returned unit back in the promotion")
        Assert.That(N("select 合计已销售数量 from 商品促销单总表"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Promotion_Document_Merge_Keeps_Sold_Count_And_Store_Header_Click()
        Mk_Sp("A1", 100)
        Dim Fmt = "yyyy-MM-dd HH:mm:ss"
        ' The header records 5 units in total with 3 sold. The two detail lines below are the same
        ' A1 item, at 2 units with 1 sold and 3 units with 2 sold.
        CNmain.RunSql("insert into 商品促销单总表 (单据编号,日期,起始时间,终止时间,促销门店,有效,只限会员参加,合计数量,合计金额,合计已销售数量,工号,门店名称,单据备注) values ('CX1','" & Now.ToString(Fmt) & "','" & Now.AddDays(-1).ToString(Fmt) & "','" & Now.AddDays(1).ToString(Fmt) & "',':所有门店:',1,0,5,400,3,'001','','')")
        CNmain.RunSql("insert into 商品促销单明细表 (单据编号,商品编号,颜色,尺码,数量,已销售数量,单价,折扣,金额,备注) values ('CX1','A1','均色','均码',2,1,80,1,160,'')")
        CNmain.RunSql("insert into 商品促销单明细表 (单据编号,商品编号,颜色,尺码,数量,已销售数量,单价,折扣,金额,备注) values ('CX1','A1','均色','均码',3,2,80,1,240,'')")
        Dim D As New frmset_spcx_dj
        ' The window is shown before Load_Dj fills it with CX1.
        D.Show() : D.Load_Dj("CX1", False)
        ' header clicks, as Windows raises CellClick for them (Mono's grid does not)
        Dim Click = D.GetType.GetMethod("DgvStoreName_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Click.Invoke(D, {D.DgvStoreName, New DataGridViewCellEventArgs(D.DgvStoreName.Columns("参于").Index, -1)})
        Click.Invoke(D, {D.DgvStoreName, New DataGridViewCellEventArgs(-1, 0)})
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Merging same items must add the sold counts as well as the quantities: the single row
        ' keeps 1 + 2 = 3 sold.
        D.相同商品进行合并ToolStripMenuItem.PerformClick()
        Assert.That(D.DGV.Rows.Count, [Is].EqualTo(1))
        Fz.Answers.Enqueue(DialogResult.Yes)
        D.BtnSave.PerformClick()
        ' After saving, both the merged detail row and the header still show 3 sold.
        Assert.That(N("select 已销售数量 from 商品促销单明细表"), [Is].EqualTo(3), String.Join("|", Fz.Msgs))
        Assert.That(N("select 合计已销售数量 from 商品促销单总表"), [Is].EqualTo(3))
    End Sub

    <Test> Public Sub Pick_Any_Combo_Split_Middle_Row_Leaves_Later_Rows()
        For Each B In {"A1", "B1", "C1", "D1"}
            Mk_Sp(B, 100)
        Next
        ' Eleven units are rung: A1 once, B1 six times, C1 twice and D1 twice. Repeated rings of a
        ' code add to its row, which leaves 4 rows.
        Dim F = Till("A1", "B1", "B1", "B1", "B1", "B1", "B1", "C1", "C1", "D1", "D1")
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(4))
        ' The combination sells any 4 of the listed items for 50 each. HDZK is -1 and HDdj is 50.
        Dim Hd As New MyHD.Mdl_零售活动._HD_RXSPZH With {.mc = "任选4件", .HDsl = 4, .HDdj = 50, .HDZK = -1,
            .HDspbh = {"A1", "B1", "C1", "D1"}, .HDspys = {"均色", "均色", "均色", "均色"}, .HDspcm = {"均码", "均码", "均码", "均码"}}
        ' CheckHD_RXSPZH is non-public and static, so it is reached by reflection on the module
        ' type.
        Dim M = GetType(frmqt).Assembly.GetType("WindowsApplication1.MyHD.Mdl_零售活动").GetMethod("CheckHD_RXSPZH", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Assert.That(M.Invoke(Nothing, {F, Hd}), [Is].True, String.Join("|", Fz.Msgs))
        Dim Rows = F.DGV.Rows.Cast(Of DataGridViewRow).ToList
        Assert.That(Rows.All(Function(r) CDec(r.Cells("数量").Value) > 0), [Is].True, "no row split with a negative quantity")
        ' Eleven units make two full groups of 4, so 8 units fall under the activity. Rows are
        ' split where a group ends partway through a row.
        Assert.That(Rows.Where(Function(r) r.Cells("活动名称").Value.ToString = "任选4件").Sum(Function(r) CDec(r.Cells("数量").Value)), [Is].EqualTo(8D))
        Assert.That(Rows.Sum(Function(r) CDec(r.Cells("数量").Value)), [Is].EqualTo(11D))
        ' The 8 units at 50 plus the 3 left over at 100 give 400 + 300 = 700.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(8 * 50D + 3 * 100D))
    End Sub

    <Test> Public Sub Renaming_Activity_To_A_Used_Name_Keeps_The_Activity()
        For Each Mc In {"满100减20", "满200减50"}
            ' Both activities are added directly, with the same dates, stores and figures; only
            ' the names differ.
            MyHD.Mdl_零售活动.HD_mjje_Add(New MyHD.Mdl_零售活动._HD_MJJE With {.mc = Mc, .bz = "", .StartTime = Now.AddDays(-1), .EndTime = Now.AddDays(1), .HdStoreName = ":所有门店:", .SaleJe = 100, .DecJe = 20, .Salesplb = "所有商品"})
        Next
        Using H As New frmqt_hd_input
            Assert.That(H.Load_HD(Mdl_全局变量.LSHD.MJJE, "满100减20"), [Is].True)
            H.txthdmc.Text = "满200减50"
            ' btnsave_Click is called directly by reflection on the editor, which is never shown.
            H.GetType.GetMethod("btnsave_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(H, {H.btnsave, EventArgs.Empty})
        End Using
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("已经在活动有使用")), [Is].True, String.Join("|", Fz.Msgs))
        ' The refused rename must leave 满100减20 in place rather than deleting it, and no third row
        ' may appear.
        Assert.That(N("select count(*) from 零售活动 where 活动名称='满100减20'"), [Is].EqualTo(1), "edited activity lost")
        Assert.That(N("select count(*) from 零售活动"), [Is].EqualTo(2))
    End Sub

    <Test> Public Sub Offline_Start_Decision()
        ' LOA_Int_qcjz_flag is saved here and restored in Finally, because this test changes it.
        Dim Qc = LOA_Int_qcjz_flag
        Try
            ' DbType is set to access before the offline decision is checked.
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("DbType", "access")
            LOA_Int_qcjz_flag = 0 : OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 1
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must = 1
            ' With offline allowed (Use = 1) and forced (Must = 1), the decision is offline.
            Assert.That(OffLineSale.Mdl_断网销售.CHeck_Use_OfflineSale_Flag(), [Is].True, "forced offline")
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must = 0
            ' With Must = 0, the decision depends on whether the database can be reached; here it
            ' can, so the till stays online.
            Assert.That(OffLineSale.Mdl_断网销售.CHeck_Use_OfflineSale_Flag(), [Is].False, "server reachable: online")
            ' The database path is pointed at a missing folder, so the next check cannot reach it
            ' and chooses offline.
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("数据库路径", IO.Path.Combine(Fz.DbDir, "gone"))
            Assert.That(OffLineSale.Mdl_断网销售.CHeck_Use_OfflineSale_Flag(), [Is].True, "server unreachable: offline")
            ' With Use = 0, offline is refused even though the database is unreachable.
            OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 0
            Assert.That(OffLineSale.Mdl_断网销售.CHeck_Use_OfflineSale_Flag(), [Is].False, "offline not allowed")
        Finally
            ' After the test, Use is set to 0 and Must to 1.
            LOA_Int_qcjz_flag = Qc : OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use = 0 : OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must = 1
        End Try
    End Sub
End Class
