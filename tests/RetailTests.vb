Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyVal

''' <summary>Front-desk retail (frmqt) opened from frmmain.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class RetailTests
    ''' <summary>
    ''' Runs before every test, and TearDown's Fz.Stop is its pair, so a test that fails partway
    ''' still reaches Fz.Stop before the next test's Fz.Start.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

#Region "helpers"
    ''' <summary>A one-colour one-size product with a barcode (助记码) and stock in 总仓.</summary>
    Private Sub Mk_Sp(ByVal Spbh As String, ByVal Lsj As Decimal, ByVal Kc As Decimal, Optional ByVal Cbdj As Decimal = 0)
        ' The member price is stored as 0.9 of the retail price, so a product made with Lsj 100
        ' has member price 90. That is the 90 the member tests expect once a card is attached. The
        ' retail discount is 1 and the product is marked as in use.
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,成本单价,单位,使用) values ('" & Spbh & "','品" & Spbh & "','均色','均码','均色','均码'," & Lsj & "," & Lsj * 0.9D & ",1," & Cbdj & ",'件',1)")
        ' Stock sits on one row in 总仓, so sum(数量) for the product is the stock the tests check.
        ' For example, 10 before a sale of two gives 8 after it.
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','" & Spbh & "','均色','均码'," & Kc & ")")
        ' The barcode is "69" followed by the product code, so Mk_Sp("A1", ...) makes the code
        ' 69A1 that the tests ring up.
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('69" & Spbh & "','" & Spbh & "','均色','均码')")
    End Sub

    Private Function Open_Qt() As frmqt
        ' Retail is reached the way a user reaches it, from the main window's menu item.
        ' Click_Open then returns the frmqt it opened, or Nothing.
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        Assert.That(F, [Is].Not.Null, "frmqt not opened")
        Return F
    End Function

    Private Shared Sub Call_Private(ByVal O As Object, ByVal Name As String, ParamArray Args() As Object)
        ' Non-public and public instance methods are both searched, so protected handlers such as
        ' OnClick and OnPaint can be called. If the name matches no method, M is Nothing and the
        ' Invoke fails.
        Dim M = O.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public)
        M.Invoke(O, Args)
    End Sub

    Private Shared Sub Click(ByVal C As Object)
        ' Toolstrip items have their own PerformClick. The early Return keeps the Fz.Pump call
        ' below from running a second time for them.
        If TypeOf C Is ToolStripItem Then CType(C, ToolStripItem).PerformClick() : Fz.Pump(50) : Return
        ' Other controls get OnClick invoked directly. This raises their Click event without the
        ' visible and enabled check that Button.PerformClick makes.
        Call_Private(C, "OnClick", EventArgs.Empty)
        Fz.Pump(50)
    End Sub

    ''' <summary>Answers the checkout dialog with the given methods and amounts, scans a WeChat code when a payment code is asked, and closes the change window.</summary>
    Private Shared Sub Pay_With(ParamArray Pairs() As Object)
        ' Pairs alternate method name and amount, and pair i fills row i of the dialog's three
        ' payment rows. Pay_With("现金", 30, "微信", 70) puts 现金/30 in row one and 微信/70 in row two.
        ' Integer division ignores a trailing unpaired item, and more than three pairs would index
        ' past the arrays.
        On_Dialogs(Sub(D As Form)
                          If TypeOf D Is frmqt_jywc Then
                              Dim J = CType(D, frmqt_jywc)
                              Dim Cmbs = {J.cmbjsfs1, J.cmbjsfs2, J.cmbjsfs3}
                              Dim Txts = {J.txtje1, J.txtje2, J.txtje3}
                              Dim Khs = {J.txtkh1, J.txtkh2, J.txtkh3}
                              For i = 0 To Pairs.Length \ 2 - 1
                                  ' The method name is matched against the combo's items, so it
                                  ' must be written exactly as an entry in the list.
                                  Cmbs(i).SelectedItem = Pairs(2 * i)
                                  Txts(i).Text = CStr(Pairs(2 * i + 1))
                                  If Khs(i).Enabled AndAlso Khs(i).Text = "" AndAlso Pairs(2 * i) = "会员卡" Then Khs(i).Text = ""
                              Next
                              ' OK is pressed once, after all rows are filled, so the dialog
                              ' checks the whole split in one go.
                              J.btnok.PerformClick()
                              ' When OK is refused, the dialog's DialogResult stays None and it
                              ' remains open. Cancel then ends its modal loop, so the click that
                              ' opened it can return.
                              If J.DialogResult = DialogResult.None Then J.btncancel.PerformClick()
                          ElseIf TypeOf D Is frmpay_input_fkm Then
                              ' The fixed code typed here is the one
                              ' WeChat_Code_Reaches_Micropay_With_Vendor_Parameters expects to
                              ' find in MicroPay.Last_Fkm.
                              CType(D, frmpay_input_fkm).txtfkm.Text = "1312345678901234" : CType(D, frmpay_input_fkm).btnok.PerformClick()
                          ElseIf TypeOf D Is frmqt_zl Then
                              D.Close()
                          End If
                      End Sub)
    End Sub
#End Region

    ''' <summary>Runs A once for each new modal form, after the answering timer's tick returns (so A may open message boxes).</summary>
    Private Shared Sub On_Dialogs(ByVal A As Action(Of Form))
        ' Seen belongs to this call only, so a form reported more than once gets its answer just
        ' once. Assigning Fz.OnDialog replaces the earlier handler, so only the latest On_Dialogs
        ' call answers dialogs.
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Seen.Add(D) Then D.BeginInvoke(New MethodInvoker(Sub() A(D)))
                      End Sub
    End Sub

    ''' <summary>A template beside fzsale.exe, named relative to the test runner's StartupPath (the code prefixes it).</summary>
    Private Shared Function Frx(ByVal Name As String) As String
        ' A single trailing slash is added to both paths so Uri treats them as folders.
        ' MakeRelativeUri then returns, for example, "../app/" for a StartupPath of /x/tests and
        ' an ExeDir of /x/app. The result is percent-escaped, so it is unescaped before the file
        ' name is added.
        Dim Rel = New Uri(Application.StartupPath.TrimEnd("/"c) & "/").MakeRelativeUri(New Uri(Fz.ExeDir & "/")).ToString
        Return Uri.UnescapeDataString(Rel) & Name
    End Function

    ''' <summary>Writes settings (新系统信息) as the settings windows do; frmqt reads them when it loads.</summary>
    Private Shared Sub Set_Para(ParamArray Nv() As String)
        ' Nv holds name and value pairs. An odd count makes the last Nv(i + 1) run past the array.
        ' read_gsxx is called once, after every pair has been written.
        For i = 0 To Nv.Length - 1 Step 2
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para(Nv(i), Nv(i + 1))
        Next
        read_gsxx()
    End Sub

    ''' <summary>Message box texts other than the one-time question that ends the opening period (期初建帐) on the first save.</summary>
    Private Shared Function Errs() As List(Of String)
        ' Only the start of each text is compared, so the question matches whatever follows its
        ' opening words.
        Return Fz.Msgs.Where(Function(m) Not m.StartsWith("系统将结束期初建帐状态")).ToList
    End Function

    Private Function Dir_Env(ByVal Name As String) As String
        ' The folder is only named and put into an environment variable of the same name, not
        ' created. Drawer_Button_And_Reprint relies on this when it checks that the print folder
        ' does not exist while printing is off.
        Dim D = IO.Path.Combine(Fz.DbDir, Name)
        Environment.SetEnvironmentVariable(Name, D)
        Return D
    End Function

    ''' <summary>
    ''' Two scans of A1 at 100 make 200, and 250 is tendered, so the change is 50. The cost is 2 ×
    ''' 60 = 120, and the stock drops from 10 to 8.
    ''' </summary>
    <Test> Public Sub Sale_Cash_With_Change_Saved_Printed_Drawer()
        Mk_Sp("A1", 100, 10, 60)
        Dim Prn = Dir_Env("FZSALE_PRINT_DIR"), Dev = Dir_Env("FZSALE_DEVICE_DIR")
        ' The drawer is set on COM1 and the customer display on COM2. The last two asserts look
        ' for files with those port names in the device folder.
        Set_Para("钱箱", "1", "开箱端口", "COM1", "使用客显", "1", "客显端口", "COM2")
        Dim F = Open_Qt()
        F.chkprn.Checked = True
        LOC_Str_PrnFile_ls = Frx("打印格式_零售单_48mm.frx")
        Ring(F, "69A1")
        Ring(F, "69A1")
        ' Ringing the same barcode twice adds to the existing line rather than adding a row, which
        ' is why one row is expected.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(200D))
        Pay_With("现金", 250)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0))
        Assert.That(CDec(Fz.Q("select sum(数量) from spyscmb where 商品编号='A1'")), [Is].EqualTo(8D))
        Assert.That(CStr(Fz.Q("select 合计金额||'/'||客户给付||'/'||找零金额||'/'||合计成本金额||'/'||退货 from 零售总表")), [Is].EqualTo("200/250/50/120/销售"))
        Assert.That(CStr(Fz.Q("select 数量||'/'||金额 from 零售明细表")), [Is].EqualTo("2/200"))
        ' The cash record holds the 200 sale amount, not the 250 tendered, so the 50 of change is
        ' not booked.
        Assert.That(CStr(Fz.Q("select 结算方式||'/'||金额 from 出入金记录")), [Is].EqualTo("现金/200"))
        ' The stock movement for this bill's number is -2, matching the two pieces sold.
        Assert.That(CDec(Fz.Q("select sum(数量) from 库存动态表 where 单据编号=(select 单据编号 from 零售总表)")), [Is].EqualTo(-2D))
        Assert.That(IO.Directory.GetFiles(Prn).Length, [Is].GreaterThan(0), "receipt not printed")
        Assert.That(IO.File.Exists(IO.Path.Combine(Dev, "COM1")), [Is].True, "drawer not opened")
        Assert.That(IO.File.Exists(IO.Path.Combine(Dev, "COM2")), [Is].True, "customer display not written")
    End Sub

    <Test> Public Sub Two_Methods_Split()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        ' Non-empty WeChat parameters are set here so the WeChat row is not refused for missing
        ' settings. The Finally block clears APPID and BODY again, and turns the paid answer back
        ' off, so later tests start without them.
        WxPayAPI.WxPayConfig.APPID = "a" : WxPayAPI.WxPayConfig.MCHID = "m" : WxPayAPI.WxPayConfig.KEY = "k" : WxPayAPI.WxPayConfig.BODY = "b"
        WxPayAPI.MicroPay.Test_Set_Answer_Paid(True) ' the WeChat amount is scanned and paid
        Try
            Pay_With("现金", 30, "微信", 70)
            Click(F.BtnJs_Cash)
        Finally
            WxPayAPI.MicroPay.Test_Set_Answer_Paid(False) : WxPayAPI.WxPayConfig.APPID = "" : WxPayAPI.WxPayConfig.BODY = ""
        End Try
        Assert.That(Errs, [Is].Empty)
        ' MicroPay is asked for 70 only, the WeChat share, and not for the 100 total.
        Assert.That(WxPayAPI.MicroPay.Last_Je, [Is].EqualTo(70D))
        ' Each payment method becomes its own cash record. Ordering by method makes the joined
        ' text independent of insert order.
        Assert.That(CStr(Fz.Q("select group_concat(结算方式||':'||金额) from (select * from 出入金记录 order by 结算方式)")), [Is].EqualTo("微信:70,现金:30"))
        ' The bill's header keeps the methods as one comma-joined text in the order of the
        ' dialog's rows.
        Assert.That(CStr(Fz.Q("select 结算方式 from 零售总表")), [Is].EqualTo("现金,微信"))
    End Sub

    <Test> Public Sub Short_Payment_Refused()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        ' 80 against a total of 100 is short. OK shows the refusal, and Cancel then closes the
        ' dialog.
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_jywc Then
                           Dim J = CType(D, frmqt_jywc)
                           J.txtje1.Text = "80" : J.btnok.PerformClick()
                           J.btncancel.PerformClick()
                       End If
                   End Sub)
        Click(F.BtnJs_Cash)
        ' Nothing is saved after the refusal, and the basket line stays, so the sale can still be
        ' paid.
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("收款金额不足")), [Is].True)
        Assert.That(CInt(Fz.Q("select count(*) from 零售总表")), [Is].EqualTo(0))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
    End Sub

    ''' <summary>With the shipped settings (no shop account) 支付宝 and 微信 amounts still ask for the payment code, and nothing is saved unpaid.</summary>
    <Test> Public Sub Alipay_And_WeChat_Amounts_Not_Saved_Unpaid()
        Mk_Sp("A1", 150, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        ' The amounts 90 + 60 cover the 150 total, so the refusal can only come from the payment
        ' settings and not from the amount.
        Pay_With("支付宝", 90, "微信", 60)
        Click(F.BtnJs_Cash)
        Assert.That(Fz.Msgs, Has.Some.StartsWith("微信支付的支付参数没有设置"))
        ' Both counts are added, so a single 0 shows that neither the bill nor any cash record was
        ' written.
        Assert.That(CInt(Fz.Q("select count(*) from 零售总表")) + CInt(Fz.Q("select count(*) from 出入金记录")), [Is].EqualTo(0))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
    End Sub

    ''' <summary>With the vendor's WeChat parameters read at start (stubs/VendorServer on its own port), a WeChat code reaches micropay, which answers unpaid.</summary>
    <Test> Public Sub WeChat_Code_Reaches_Micropay_With_Vendor_Parameters()
        Dim Dir = IO.Path.Combine(Fz.DbDir, "vendor") : IO.Directory.CreateDirectory(Dir)
        ' The parameter file is served from this folder by the process Start_Vendor starts.
        IO.File.WriteAllText(IO.Path.Combine(Dir, "pay_para.ashx.wx.txt"), "APPID=WXAPP1" & vbLf & "MCHID=WXMCH1" & vbLf & "KEY=WXKEY1" & vbLf)
        Dim Srv = Fz.Start_Vendor(Dir, "")
        Dim Url = Mdl_全局常量.OCEAN_http_url
        Try
            ' The port comes from the second space-separated word of the process's first output
            ' line. It is added to OCEAN_http_url, which the Finally block restores from Url.
            Mdl_全局常量.OCEAN_http_url &= ":" & Srv.StandardOutput.ReadLine().Split(" "c)(1)
            CNmain.RunSql("insert into [新系统设置] ([参数名],[值]) values ('WXSUBMCHID','1900001')")
            WxPayAPI.WxPayConfig.BODY = "" ' as the program starts: BODY comes only from reading the parameters
            ' Read_sysinfo runs after the vendor address and the WXSUBMCHID row are in place, so
            ' the parameters are read from that process.
            Read_sysinfo()
            Mk_Sp("A1", 150, 10)
            Dim F = Open_Qt()
            Ring(F, "69A1")
            ' Last_Fkm is cleared first, so a match below can only come from this sale's code.
            WxPayAPI.MicroPay.Last_Fkm = ""
            Pay_With("微信", 150)
            Click(F.BtnJs_Cash)
            Assert.That(WxPayAPI.MicroPay.Last_Fkm, [Is].EqualTo("1312345678901234"), String.Join("|", Fz.Msgs))
            Assert.That(Fz.Msgs, Has.Some.StartsWith("支付失败"))
            Assert.That(CInt(Fz.Q("select count(*) from 零售总表")), [Is].EqualTo(0))
        Finally
            ' The payment settings and the URL are reset, and the vendor process is killed and
            ' waited for, even when an assert fails.
            Mdl_全局常量.OCEAN_http_url = Url : WxPayAPI.WxPayConfig.APPID = "" : WxPayAPI.WxPayConfig.SUB_MCHID = ""
            Srv.Kill() : Srv.WaitForExit() : Srv.Dispose()
        End Try
    End Sub

    <Test> Public Sub Return_Mode_Raises_Stock()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        ' Return mode is switched on before ringing, so the line and the bill count as a return.
        Click(F.optth)
        Ring(F, "69A1")
        Pay_With("现金", 100)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        ' A return adds stock: 10 + 1 = 11. The bill total and the cash record are both negative,
        ' at -100.
        Assert.That(CDec(Fz.Q("select sum(数量) from spyscmb where 商品编号='A1'")), [Is].EqualTo(11D))
        Assert.That(CStr(Fz.Q("select 合计金额||'/'||退货 from 零售总表")), [Is].EqualTo("-100/退货"))
        Assert.That(CDec(Fz.Q("select 金额 from 出入金记录")), [Is].EqualTo(-100D))
    End Sub

    <Test> Public Sub Not_Enough_Stock_Refused()
        ' With zero stock and LOA_Int_xskcbztx set to 3 before retail opens, ringing the item is
        ' refused and no row is added.
        Mk_Sp("A1", 100, 0)
        LOA_Int_xskcbztx = 3
        Dim F = Open_Qt()
        Ring(F, "69A1")
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0))
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("库存不足")), [Is].True)
    End Sub

    <Test> Public Sub Edit_Quantity_Delete_Discounts_Round_Cancel()
        ' A1 at 100 and B1 at 33.3. B1 is rung last, so it is the current line when the quantity
        ' is changed.
        Mk_Sp("A1", 100, 10) : Mk_Sp("B1", 33.3D, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1") : Ring(F, "69B1")
        ' quantity of the current line (B1) to 3
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_chg_sl Then CType(D, frmqt_chg_sl).txtsl.Text = "3" : CType(D, frmqt_chg_sl).btnok.PerformClick()
                       If TypeOf D Is frmqt_chg_zdzk Then CType(D, frmqt_chg_zdzk).txtzk.Text = "0.9" : CType(D, frmqt_chg_zdzk).btnok.PerformClick()
                   End Sub)
        Click(F.btnchgSL)
        ' B1 × 3 = 99.9, plus A1's 100, gives 199.9.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(199.9D))
        ' delete A1
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("商品编号") : F.DGV.ClearSelection() : F.DGV.Rows(0).Selected = True
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btndel)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(99.9D))
        ' bill discount 0.9
        Click(F.btnjyzk)
        ' 99.9 × 0.9 = 89.91, shown as 89.9.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(89.9D), "total rounded to one decimal by default")
        ' round off
        LOA_Sng_QTLS_ssje_ss = 1
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btnhjje_del_xsd)
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(89D))
        ' cancel
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btnqxjy)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0))
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(0D))
    End Sub

    <Test> Public Sub Round_Off_Over_Limit_Refused()
        Mk_Sp("B1", 33.3D, 10)
        Dim F = Open_Qt()
        Ring(F, "69B1")
        ' A limit of 0.2 is below the 0.3 that would be dropped from 33.3, so the round-off is
        ' refused and the total stays.
        LOA_Sng_QTLS_ssje_ss = 0.2
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btnhjje_del_xsd)
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("最多可以少收")), [Is].True)
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(33.3D))
    End Sub

    <Test> Public Sub Hold_And_Recall()
        ' JYGQ_TotalNum is a module field that outlives a single test, so it is reset before
        ' counting held sales.
        MyQTLS.Mdl_QTLS.JYGQ_TotalNum = 0
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btnjygq)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0))
        Assert.That(MyQTLS.Mdl_QTLS.JYGQ_TotalNum, [Is].EqualTo(1))
        Fz.Answers.Enqueue(DialogResult.Yes)
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_jytc Then
                           Dim J = CType(D, frmqt_jytc)
                           ' The first held sale is chosen when there is one. If OK does not close
                           ' the window, it is closed so the recall click can return.
                           If J.DGV.Rows.Count > 0 Then J.DGV.CurrentCell = J.DGV.Rows(0).Cells(0)
                           J.btnok.PerformClick()
                           If J.DialogResult = DialogResult.None Then J.Close()
                       End If
                   End Sub)
        Click(F.btnjytc)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(100D))
        ' Recalling brings back the 100 line and lowers the held count from 1 to 0.
        Assert.That(MyQTLS.Mdl_QTLS.JYGQ_TotalNum, [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Cash_In_And_Out_After_Refusing_A_Negative_Cash_Out()
        Dim F = Open_Qt()
        ' The handler reads Je when it runs, not when it is made. Changing Je to "50" later
        ' changes what the next dialogs receive.
        Dim Je = "-50"
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_crj Then
                           Dim C = CType(D, frmqt_crj)
                           C.cmbjsfs.Text = "现金" : C.txtje.Text = Je : C.btnok.PerformClick()
                           If C.DialogResult = DialogResult.None Then C.Close()
                       End If
                   End Sub)
        Click(F.BtnCj)
        ' A cash-out of -50 is refused with a message, and no record is written.
        Assert.That(CInt(Fz.Q("select count(*) from 出入金记录")), [Is].EqualTo(0), "a cash-out of -50 booked as +50")
        Assert.That(Fz.Msgs, Has.Member("请录入正确的金额！"))
        Je = "50"
        Click(F.BtnRj)
        Click(F.BtnCj)
        ' Cash-in and cash-out of 50 are stored as 50 and -50, so a cash-out is kept with a
        ' negative sign. Ordering by id follows the order of the clicks.
        Assert.That(CStr(Fz.Q("select group_concat(金额) from (select 金额 from 出入金记录 order by id)")), [Is].EqualTo("50,-50"))
    End Sub

    <Test> Public Sub Lock_And_Unlock()
        Dim F = Open_Qt()
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_LockScreen Then
                           Dim L = CType(D, frmqt_LockScreen)
                           ' The wrong password is tried first, and Close is then called. The lock
                           ' screen must still be visible after both before the empty password
                           ' unlocks it.
                           L.txtpass.Text = "bad" : L.btnunlock.PerformClick()
                           L.Close()
                           Assert.That(L.Visible, [Is].True, "closed while locked")
                           L.txtpass.Text = "" : L.btnunlock.PerformClick()
                       End If
                   End Sub)
        Click(F.btnLock_Screen)
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("密码错误")), [Is].True)
        ' After unlocking, no lock screen is open and exactly one unlock is logged.
        Assert.That(Application.OpenForms.OfType(Of frmqt_LockScreen).Any, [Is].False)
        Assert.That(CInt(Fz.Q("select count(*) from 系统日志 where 内容 like '%解锁屏幕%'")), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Calculator_Starts()
        ' Processes are found through /proc by a comm name of xcalc. The snapshot taken before the
        ' click keeps any xcalc already running from counting as started.
        Dim Xcalc As Func(Of List(Of String)) = Function() IO.Directory.GetDirectories("/proc").Where(Function(d) IO.File.Exists(d & "/comm") AndAlso IO.File.ReadAllText(d & "/comm").Trim = "xcalc").ToList
        Dim Before = Xcalc()
        Dim F = Open_Qt()
        Dim Cur = Environment.CurrentDirectory
        ' The working directory is the program's folder only during the click, and it is restored
        ' in Finally.
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(frmqt).Assembly.Location)
        Try
            Click(F.BtnComputer)
        Finally
            Environment.CurrentDirectory = Cur
        End Try
        Dim Started As String = Nothing
        ' Polling runs up to 50 times, 100 ms apart, which is about five seconds. The process id
        ' is the name of the /proc folder that was found, and that process is killed.
        For i = 1 To 50
            Started = Xcalc().FirstOrDefault(Function(d) Not Before.Contains(d))
            If Started IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.That(Started, [Is].Not.Null, "calculator not started")
        Diagnostics.Process.GetProcessById(CInt(IO.Path.GetFileName(Started))).Kill()
    End Sub

    <Test> Public Sub Leave_Retail()
        Dim F = Open_Qt()
        ' The close window is answered with btnclose_ls. This leaves retail, not the whole
        ' program.
        On_Dialogs(Sub(D) If TypeOf D Is Frmqt_close Then CType(D, Frmqt_close).btnclose_ls.PerformClick())
        Click(F.btnexit)
        Assert.That(F.IsDisposed OrElse Not F.Visible, [Is].True)
        Assert.That(CInt(Fz.Q("select count(*) from 系统日志 where 内容 like '%关闭零售%'")), [Is].EqualTo(1))
    End Sub
    ''' <summary>
    ''' Enters Kh as the member card and checks that it shows on the retail form. Passing an empty
    ''' Kh is how the tests clear a card.
    ''' </summary>
    Private Shared Sub Attach_Member(ByVal F As frmqt, ByVal Kh As String)
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmhyxx_GetHykh Then
                           Dim H = CType(D, frmhyxx_GetHykh)
                           H.txthykh.Text = Kh : H.btnok.PerformClick()
                       End If
                   End Sub)
        Click(F.btnhyk)
        Assert.That(F.lbhykh.Text, [Is].EqualTo(Kh))
    End Sub

    <Test> Public Sub Member_With_Empty_Dates_Taken_And_Sale_Saved()
        Mk_Sp("A1", 100, 10)
        ' no birthday, no card dates, no validity period: as an imported or hand-added member
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,出生日期,起始消费时间,终止消费时间) values ('V1','张三',0,'','','')")
        Dim F = Open_Qt()
        Attach_Member(F, "V1")
        Assert.That(F.lbhy_info.Text, Does.Contain("张三"), String.Join("|", Fz.Msgs))
        Ring(F, "69A1")
        ' The member price is 0.9 × 100 = 90, from the value Mk_Sp writes.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(90D), "member price")
        Pay_With("现金", 90)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        Assert.That(CStr(Fz.Q("select 会员卡号||'/'||合计金额 from 零售总表")), [Is].EqualTo("V1/90"))
    End Sub

    <Test> Public Sub Clearing_The_Member_Card_Keeps_The_Promotion_Price()
        Mk_Sp("A1", 100, 10)
        Dim Fmt = "yyyy-MM-dd HH:mm:ss"
        ' The promotion runs from one day before Now to one day after, so it is active whenever
        ' the test runs. It applies to all shops and is not members only.
        CNmain.RunSql("insert into 商品促销单总表 (单据编号,日期,起始时间,终止时间,促销门店,有效,只限会员参加,合计数量,合计已销售数量) values ('CX1','" & Now.ToString(Fmt) & "','" & Now.AddDays(-1).ToString(Fmt) & "','" & Now.AddDays(1).ToString(Fmt) & "',':所有门店:',1,0,10,0)")
        ' The promotion price is 80 with discount 1, so the line comes to 80 before any card is
        ' entered.
        CNmain.RunSql("insert into 商品促销单明细表 (单据编号,商品编号,颜色,尺码,数量,已销售数量,单价,折扣) values ('CX1','A1','均色','均码',10,0,80,1)")
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,出生日期,建卡日期,最后变更日期,最新消费日期,起始消费时间,终止消费时间) values ('V1','张三',0,'2000-01-01','2020-01-01','2020-01-01','2020-01-01','2020-01-01','2099-01-01')")
        Dim F = Open_Qt()
        Ring(F, "69A1")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D), "promotion price")
        Attach_Member(F, "V1")
        ' An empty card number clears the member. The promotion's 80 must stay, rather than
        ' falling back to the 100 retail price.
        Attach_Member(F, "")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D), "promotion price after the card is cleared")
    End Sub

    <Test> Public Sub Member_Card_Pay_Then_Debt_And_Settle()
        Mk_Sp("A1", 100, 10)
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,出生日期,建卡日期,最后变更日期,最新消费日期,起始消费时间,终止消费时间) values ('V1','张三',500,'2000-01-01','2020-01-01','2020-01-01','2020-01-01','2020-01-01','2099-01-01')")
        ' LOA_Int_HY_QK is set to 1 before retail opens. The second sale relies on this to go
        ' through btnqk.
        LOA_Int_HY_QK = 1
        Dim F = Open_Qt()
        Attach_Member(F, "V1")
        Ring(F, "69A1")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(90D), "member price")
        Pay_With("会员卡", 90)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        ' Paying 90 by card takes the balance from 500 to 410, and the cash record carries the
        ' card number and the method.
        Assert.That(CDec(Fz.Q("select 卡内余额 from 会员信息 where 会员卡号='V1'")), [Is].EqualTo(410D))
        Assert.That(CStr(Fz.Q("select 会员卡号||'/'||结算方式 from 出入金记录")), [Is].EqualTo("V1/会员卡"))
        ' second sale on credit
        Attach_Member(F, "V1")
        Ring(F, "69A1")
        ' Yes is queued in Fz.Answers ahead of the click that moves the sale to credit.
        Fz.Answers.Enqueue(DialogResult.Yes)
        On_Dialogs(Sub(D) If TypeOf D Is frmqt_jywc Then CType(D, frmqt_jywc).btnqk.PerformClick())
        Click(F.BtnJs_Cash)
        ' The member's unpaid total becomes 90, and one bill is flagged 欠款=1.
        Assert.That(CDec(Fz.Q("select 零售未付欠款 from 会员信息 where 会员卡号='V1'")), [Is].EqualTo(90D))
        Assert.That(CInt(Fz.Q("select count(*) from 零售总表 where 欠款=1")), [Is].EqualTo(1))
        ' settle the debt (declining the offer made when the card is entered)
        Fz.Answers.Enqueue(DialogResult.No)
        Attach_Member(F, "V1")
        On_Dialogs(Sub(D)
                       If TypeOf D Is Frmqt_Hy_Lsqk_Js Then
                           ' btnjs returns only after the nested checkout dialog has been answered
                           ' by the branch below, with 90. The settlement window is then closed.
                           CType(D, Frmqt_Hy_Lsqk_Js).btnjs.PerformClick() : D.Close()
                       ElseIf TypeOf D Is frmqt_jywc Then
                           CType(D, frmqt_jywc).txtje1.Text = "90" : CType(D, frmqt_jywc).btnok.PerformClick()
                       End If
                   End Sub)
        Click(F.BtnHy_Lsqk_Js)
        Assert.That(CDec(Fz.Q("select 零售未付欠款 from 会员信息 where 会员卡号='V1'")), [Is].EqualTo(0D))
        Assert.That(CInt(Fz.Q("select count(*) from 零售总表 where 欠款=1")), [Is].EqualTo(0))
        ' Settling moves the debt to 0 and clears the bill's flag. It books one 90 cash record
        ' marked 结清欠款.
        Assert.That(CDec(Fz.Q("select 金额 from 出入金记录 where 备注='结清欠款'")), [Is].EqualTo(90D))
    End Sub
    <Test> Public Sub Return_Paid_Partly_By_Card_Takes_Back_The_Sale_Points()
        Mk_Sp("A1", 100, 10)
        CNmain.RunSql("update 新商品信息 set 积分商品=1")
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,积分点数,出生日期,建卡日期,最后变更日期,最新消费日期,起始消费时间,终止消费时间) values ('V1','张三',500,0,'2000-01-01','2020-01-01','2020-01-01','2020-01-01','2020-01-01','2099-01-01')")
        Dim F = Open_Qt()
        ' The points settings are set after retail has opened. The expected 50 points equal the 90
        ' total less the 40 paid by card.
        LOA_Int_hyjf_use = 1 : LOA_Sng_hyjf_Hsmode = 0 : LOA_Sng_hyjf_Hsmode_0_je = 1 : LOA_Int_JF_hyjs_Nojf = 1
        ' sale of 90 (member price), 40 of it by card: 50 points
        Attach_Member(F, "V1")
        Ring(F, "69A1")
        Pay_With("会员卡", 40, "现金", 50)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        Assert.That(CDec(Fz.Q("select 本单积分 from 零售总表 where 退货='销售'")), [Is].EqualTo(50D))
        ' the same item returned the same way takes the 50 points back
        Click(F.optth)
        Attach_Member(F, "V1")
        Ring(F, "69A1")
        Pay_With("会员卡", 40, "现金", 50)
        Click(F.BtnJs_Cash)
        Assert.That(Errs, [Is].Empty)
        Assert.That(CDec(Fz.Q("select 本单积分 from 零售总表 where 退货='退货'")), [Is].EqualTo(-50D))
    End Sub

    ''' <summary>
    ''' Rings one barcode and pays exactly Je in cash through the checkout dialog.
    ''' </summary>
    Private Sub Sell_Cash(ByVal F As frmqt, ByVal Code As String, ByVal Je As Decimal)
        Ring(F, Code)
        Pay_With("现金", Je)
        Click(F.BtnJs_Cash)
    End Sub

    <Test> Public Sub Drawer_Button_And_Reprint()
        Mk_Sp("A1", 100, 10)
        Dim Prn = Dir_Env("FZSALE_PRINT_DIR"), Dev = Dir_Env("FZSALE_DEVICE_DIR")
        ' The drawer port is COM3, and a named drawer command is chosen. The bytes written to the
        ' port file must match that command exactly.
        Set_Para("开箱端口", "COM3", "开箱指令", "指令1_适用接POS小票打印机")
        Dim F = Open_Qt()
        ' With printing off, the sale must not create the print folder set by Dir_Env.
        F.chkprn.Checked = False
        Sell_Cash(F, "69A1", 100)
        Assert.That(IO.Directory.Exists(Prn), [Is].False, "printed with 打印 off")
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmenter Then
                           Dim E = CType(D, frmenter)
                           ' Opening the drawer asks for a login first, which is answered with
                           ' user 001 and an empty password.
                           E.Cmbgh.Text = "001" : E.TxtPass.Text = "" : E.Btnenter.PerformClick()
                       End If
                   End Sub)
        Click(F.btnOpenCash)
        Assert.That(IO.File.ReadAllBytes(IO.Path.Combine(Dev, "COM3")), [Is].EqualTo(New Byte() {27, 112, 0, 25, 250}))
        LOC_Str_PrnFile_ls = Frx("打印格式_零售单_48mm.frx")
        ' The bill number is read before the reprint, so the printed text can be searched for it.
        Dim Djbh = CStr(Fz.Q("select 单据编号 from 零售总表"))
        On_Dialogs(Sub(D) If TypeOf D Is frmqt_RePrn Then CType(D, frmqt_RePrn).btnok.PerformClick())
        Click(F.BtnRe_Prn)
        Dim Txt = String.Join("", IO.Directory.GetFiles(Prn).Select(Function(x) IO.File.ReadAllText(x)))
        Assert.That(Txt, Does.Contain(Djbh))
    End Sub

    <Test> Public Sub Reprint_Of_A_Bill_With_Lines_Without_Colour_And_Size()
        Mk_Sp("A1", 100, 10) : Mk_Sp("B1", 50, 10)
        Dim Prn = Dir_Env("FZSALE_PRINT_DIR")
        Dim F = Open_Qt()
        F.chkprn.Checked = False
        Ring(F, "69A1")
        Sell_Cash(F, "69B1", 150)
        Assert.That(CInt(Fz.Q("select count(*) from 零售明细表")), [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        ' lines as kept by older versions or imports: no colour or size
        CNmain.RunSql("update 零售明细表 set 颜色=null,尺码=null")
        ' LOC_Int_QTLS_Prn_SampSp_HB is 1 here, so the reprint goes through that setting's path
        ' with NULL colour and size. Prn_Dj is called directly with the bill number.
        LOC_Int_QTLS_Prn_SampSp_HB = 1
        LOC_Str_PrnFile_ls = Frx("打印格式_零售单_48mm.frx")
        Dim Djbh = CStr(Fz.Q("select 单据编号 from 零售总表"))
        F.Prn_Dj(Djbh, 1, False, "", False)
        Assert.That(Fz.Msgs.Where(Function(m) m.StartsWith("打印出错")), [Is].Empty)
        Assert.That(String.Join("", IO.Directory.GetFiles(Prn).Select(Function(x) IO.File.ReadAllText(x))), Does.Contain(Djbh))
    End Sub

    <Test> Public Sub Cash_Records_Find_And_Shift_Report()
        MyProg.Mdl_公共子程序.Sysrec_Add(Now.AddHours(-1), "001", "进入系统") ' the login record (Fz.Start logs in without the login window)
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Sell_Cash(F, "69A1", 100)
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_crj Then
                           Dim C = CType(D, frmqt_crj)
                           C.cmbjsfs.Text = "现金" : C.txtje.Text = "30" : C.btnok.PerformClick()
                       End If
                   End Sub)
        Click(F.BtnRj)
        ' If Click_Open does not return the window, the already open search window is taken
        ' instead.
        Dim Fd = FzMain.Click_Open(Of frmqt_crj_find)(F.BtnCrjjr_Find)
        If Fd Is Nothing Then Fd = Application.OpenForms.OfType(Of frmqt_crj_find).FirstOrDefault
        Assert.That(Fd, [Is].Not.Null)
        Click(Fd.BtnFind)
        ' At least the 100 sale and the 30 cash-in must appear with amounts. The empty new row and
        ' rows with NULL amounts are left out of the count.
        Assert.That(Fd.DGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow AndAlso r.Cells("金额").Value IsNot DBNull.Value), [Is].GreaterThanOrEqualTo(2))
        Dim Rb = FzMain.Click_Open(Of frmreport_jbbb)(F.BtnJbbb)
        Assert.That(Rb, [Is].Not.Null)
        Click(Rb.BtnFind)
        ' The shift report must show both the 100 sale and the 30 cash-in, to two decimals.
        Assert.That(Rb.txtreport.Text, Does.Contain("100.00"))
        Assert.That(Rb.txtreport.Text, Does.Contain("30.00"))
    End Sub
    <Test> Public Sub Return_Against_Original_Receipt()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1") : Ring(F, "69A1")
        Pay_With("现金", 200)
        Click(F.BtnJs_Cash)
        Dim Djbh = CStr(Fz.Q("select 单据编号 from 零售总表"))
        ' One handler walks the whole return chain: it picks the bill by number, returns all of
        ' it, accepts the checkout, and closes the change window.
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmselect_djbh Then
                           CType(D, frmselect_djbh).Txtdjbh.Text = Djbh : CType(D, frmselect_djbh).BtnOk.PerformClick()
                       ElseIf TypeOf D Is Frmqt_dj_info Then
                           CType(D, Frmqt_dj_info).btnth_all.PerformClick()
                       ElseIf TypeOf D Is frmqt_jywc Then
                           CType(D, frmqt_jywc).btnok.PerformClick()
                       ElseIf TypeOf D Is frmqt_zl Then
                           D.Close()
                       End If
                   End Sub)
        Click(F.BtnTh_SOu_Djbh)
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("退货完成")), [Is].True, String.Join("|", Fz.Msgs))
        ' Returning both pieces brings stock back to 10 and records 2 as returned on the original
        ' line. It writes a -200 bill, so the cash records net to 0.
        Assert.That(CDec(Fz.Q("select sum(数量) from spyscmb where 商品编号='A1'")), [Is].EqualTo(10D))
        Assert.That(CDec(Fz.Q("select 已退货数 from 零售明细表 where 单据编号='" & Djbh & "'")), [Is].EqualTo(2D))
        Assert.That(CDec(Fz.Q("select 合计金额 from 零售总表 where 退货='退货'")), [Is].EqualTo(-200D))
        Assert.That(CDec(Fz.Q("select sum(金额) from 出入金记录")), [Is].EqualTo(0D))
    End Sub
    <Test> Public Sub Give_Item_Free()
        Mk_Sp("A1", 100, 10) : Mk_Sp("B1", 50, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1") : Ring(F, "69B1")
        ' Row 1 is B1. It is made both the current and the only selected row, so the give-away
        ' applies to it.
        F.DGV.CurrentCell = F.DGV.Rows(1).Cells("商品编号") : F.DGV.ClearSelection() : F.DGV.Rows(1).Selected = True
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.BtnZsSp)
        ' The free B1 drops from the total, leaving A1's 100. The saved line has amount 0 and 赠送商品
        ' as the activity, and B1's stock still falls from 10 to 9.
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(100D))
        Pay_With("现金", 100)
        Click(F.BtnJs_Cash)
        Assert.That(CStr(Fz.Q("select 金额||'/'||活动名称 from 零售明细表 where 商品编号='B1'")), [Is].EqualTo("0/赠送商品"))
        Assert.That(CDec(Fz.Q("select sum(数量) from spyscmb where 商品编号='B1'")), [Is].EqualTo(9D))
    End Sub
#Region "other till windows and functions"
    Private Shared Sub Args(ByVal ParamArray A() As String)
        ' The arguments are stored in the non-public InternalCommandLine property of
        ' ConsoleApplicationBase, which backs My.Application.CommandLineArgs. Calling Args() with
        ' nothing sets an empty list.
        Dim App = WindowsApplication1.My.MyProject.Application
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(App, New List(Of String)(A).AsReadOnly)
    End Sub


    <Test> Public Sub TouchScreenLS_Sells_From_Category_Buttons_And_LS_Hides_Close_Retail()
        Mk_Sp("A1", 100, 10)
        ' A category 鞋类 is added and given to A1, so the touch screen shows a category button that
        ' leads to A1's item button.
        CNmain.RunSql("insert into 类别 (类别,项目,类别层次,顺序) values ('鞋类','商品',1,99)")
        CNmain.RunSql("update 新商品信息 set 类别='鞋类' where 商品编号='A1'")
        Try
            Args("/TouchScreenLS")
            ' With /TouchScreenLS, Main itself opens retail, so the form is looked up among the
            ' open forms rather than opened from a menu.
            FzMain.Main()
            Dim F = Application.OpenForms.OfType(Of frmqt).FirstOrDefault
            Assert.That(F, [Is].Not.Null, "/TouchScreenLS opens retail")
            Assert.That(F.chkTouchScreen.Checked AndAlso Not F.SplitContainer_Sp.Panel2Collapsed, [Is].True)
            Dim Max = All_Of(Of uc_lb_max)(F).FirstOrDefault(Function(x) x.Btn.Text = "鞋类")
            Assert.That(Max, [Is].Not.Null, "category bar")
            Max.Btn.PerformClick() : Fz.Pump(50)
            Dim Doc = All_Of(Of uc_doc)(F).FirstOrDefault(Function(x) x.DocBh = "A1")
            Assert.That(Doc, [Is].Not.Null, "item button")
            Doc.btn.PerformClick() : Fz.Pump(50)
            Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(100D))
            Pay_With("现金", 100)
            Click(F.BtnJs_Cash)
            Assert.That(CStr(Fz.Q("select 合计金额 from 零售总表")), [Is].EqualTo("100"))
            ' /LS: retail is the only window, so leaving offers no "close retail"
            Args("/LS")
            Dim Vis As Boolean = True
            On_Dialogs(Sub(D)
                           If TypeOf D Is Frmqt_close Then Vis = CType(D, Frmqt_close).btnclose_ls.Visible : CType(D, Frmqt_close).btncancel.PerformClick()
                       End Sub)
            Click(F.btnexit)
            Assert.That(Vis, [Is].False)
            Assert.That(F.IsDisposed, [Is].False)
        Finally
            ' The arguments are cleared in Finally, so later tests start Main without them.
            Args()
        End Try
    End Sub

    <Test> Public Sub Find_Bills_And_Settle_Unpaid()
        Mk_Sp("A1", 100, 10)
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,卡内余额,出生日期,建卡日期,最后变更日期,最新消费日期,起始消费时间,终止消费时间) values ('V1','张三',0,'2000-01-01','2020-01-01','2020-01-01','2020-01-01','2020-01-01','2099-01-01')")
        LOA_Int_HY_QK = 1
        Dim F = Open_Qt()
        Attach_Member(F, "V1")
        Ring(F, "69A1")
        ' The sale goes to credit as in Member_Card_Pay_Then_Debt_And_Settle, leaving a single
        ' unpaid bill to find.
        Fz.Answers.Enqueue(DialogResult.Yes)
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_jywc Then CType(D, frmqt_jywc).btnqk.PerformClick()
                   End Sub)
        Click(F.BtnJs_Cash)
        Assert.That(CInt(Fz.Q("select count(*) from 零售总表 where 欠款=1")), [Is].EqualTo(1))
        Dim Fd = FzMain.Click_Open(Of frmqt_find)(F.MnuLsjr_Find)
        Assert.That(Fd, [Is].Not.Null)
        ' In bill mode the grid lists one row per bill plus a totals row, hence the 2 rows
        ' expected for one bill.
        Fd.Optdispmode_dj.Checked = True
        Click(Fd.BtnFind)
        Assert.That(Fd.DGV.Rows.Count, [Is].EqualTo(2), "the bill and the totals row")
        Fd.DGV.CurrentCell = Fd.DGV.Rows(0).Cells("单据编号") : Fd.DGV.Rows(0).Selected = True
        On_Dialogs(Sub(D)
                       If TypeOf D Is frmqt_jywc Then CType(D, frmqt_jywc).txtje1.Text = "90" : CType(D, frmqt_jywc).btnok.PerformClick()
                   End Sub)
        Click(Fd.btnjsqkd)
        Assert.That(Fz.Msgs.Where(Function(m) m.Contains("失败")), [Is].Empty)
        Assert.That(CDec(Fz.Q("select 零售未付欠款 from 会员信息 where 会员卡号='V1'")), [Is].EqualTo(0D))
        ' Settling from the search window clears the bill's flag and sets 客户给付 to the 90 paid.
        Assert.That(CStr(Fz.Q("select 欠款||'/'||客户给付 from 零售总表")), [Is].EqualTo("0/90"))
        Assert.That(CDec(Fz.Q("select 金额 from 出入金记录 where 备注='结清欠款'")), [Is].EqualTo(90D))
    End Sub

    <Test> Public Sub New_Product_From_POS_Then_Sold()
        Dim F = Open_Qt()
        Dim D = FzMain.Click_Open(Of FrmDOC)(F.Btnaddsp)
        Assert.That(D, [Is].Not.Null)
        ' A product code without any barcode row is used, so N1 is rung up by its code.
        D.TxtSpbh.Text = "N1" : D.Txtspmc.Text = "新品" : D.CmbLb.Text = "上衣" : D.Txtlsj.Text = "80" : D.Txtjhj.Text = "50"
        D.BtnAdd.PerformClick() : Fz.Pump(50)
        Assert.That(CStr(Fz.Q("select 商品名称||'/'||零售价 from 新商品信息 where 商品编号='N1'")), [Is].EqualTo("新品/80"))
        ' N1 has no stock row, and LOA_Int_xskcbztx is set to 0 before it is rung.
        LOA_Int_xskcbztx = 0
        Ring(F, "N1")
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(80D))
    End Sub

    <Test> Public Sub Function_Menu_Opens_Windows()
        Dim F = Open_Qt()
        Assert.That(FzMain.Click_Open(Of frmqt_find)(F.MnuLsjr_Find), [Is].Not.Null, "零售单查询")
        Assert.That(FzMain.Click_Open(Of frmqt_crj_find)(F.MnuCrjjr_Find), [Is].Not.Null, "出入金查询")
        Assert.That(FzMain.Click_Open(Of frmreport_jbbb)(F.MnuJbbb), [Is].Not.Null, "交班报表")
        Assert.That(FzMain.Click_Open(Of frmset)(F.MnuSet_Para), [Is].Not.Null, "零售设置")
        Assert.That(FzMain.Click_Open(Of FrmDOC)(F.MnuAddsp), [Is].Not.Null, "新增商品")
        Dim Seen As New List(Of String)
        On_Dialogs(Sub(D)
                       Seen.Add(D.GetType.Name)
                       ' The lock screen is unlocked rather than closed, and every other window is
                       ' simply closed. Seen records the three windows in the order their menu
                       ' items are clicked.
                       If TypeOf D Is frmqt_LockScreen Then CType(D, frmqt_LockScreen).btnunlock.PerformClick() Else D.Close()
                   End Sub)
        For Each M In {F.MnuRe_Prn, F.MnuRj, F.MnuLock_Screen}
            M.PerformClick() : Fz.Pump(100)
        Next
        Assert.That(Seen, [Is].EqualTo({"frmqt_RePrn", "frmqt_crj", "frmqt_LockScreen"}))
    End Sub

    <Test> Public Sub Second_Screen_Mirrors_The_Basket()
        Mk_Sp("A1", 100, 10)
        Set_Para("双屏启用", "1")
        Dim F = Open_Qt()
        ' On one monitor, retail does not open the second screen, so one is made here. This lets
        ' the mirroring and the closing still be checked.
        If Screen.AllScreens.Length < 2 Then
            Assert.That(Screen2.MdlScreen2.Fscreen2 Is Nothing OrElse Screen2.MdlScreen2.Fscreen2.IsDisposed, [Is].True, "one monitor: no second screen")
            Screen2.MdlScreen2.Fscreen2 = New Screen2.frmscreen2 : Screen2.MdlScreen2.Fscreen2.Show()
        End If
        Ring(F, "69A1")
        ' The second screen's total is the retail total with "￥" in front, and it lists the same
        ' single line.
        Assert.That(Screen2.MdlScreen2.Fscreen2.lbhjje.Text, [Is].EqualTo("￥" & F.txthjje.Text))
        Assert.That(Screen2.MdlScreen2.Fscreen2.DGV.Rows.Count, [Is].EqualTo(1))
        On_Dialogs(Sub(D)
                       If TypeOf D Is Frmqt_close Then CType(D, Frmqt_close).btnclose_ls.PerformClick()
                   End Sub)
        Click(F.btnexit)
        ' Closing retail sets Fscreen2 back to Nothing.
        Assert.That(Screen2.MdlScreen2.Fscreen2, [Is].Null, "closed with retail")
    End Sub


    <Test> Public Sub Import_Lines_From_Txt_And_Excel()
        Mk_Sp("A1", 100, 10) : Mk_Sp("B1", 50, 10)
        Dim Txt = IO.Path.Combine(Fz.DbDir, "in.txt")
        ' The text file has a barcode with a comma and a quantity, a code with a quantity and a
        ' price 40 separated by spaces, and an unknown ZZ. That gives 2 × 100 + 1 × 40 = 240, and
        ' ZZ is reported.
        IO.File.WriteAllText(Txt, "69A1,2" & vbCrLf & "B1 1 40" & vbCrLf & "ZZ,1" & vbCrLf)
        Dim Xls = IO.Path.Combine(Fz.DbDir, "in.xlsx")
        Dim Wb As New NPOI.XSSF.UserModel.XSSFWorkbook
        Dim Sh = Wb.CreateSheet("s")
        Dim H = Sh.CreateRow(0) : H.CreateCell(0).SetCellValue("条码") : H.CreateCell(1).SetCellValue("数量")
        ' The sheet's header row is followed by 69B1 with quantity 3, adding 3 × 50 = 150 for 390
        ' in all. The saved quantities are 2 + 1 + 3 = 6.
        Dim R = Sh.CreateRow(1) : R.CreateCell(0).SetCellValue("69B1") : R.CreateCell(1).SetCellValue(3)
        Using Fs = IO.File.Create(Xls) : Wb.Write(Fs) : End Using
        Dim F = Open_Qt()
        Dim Fn = Txt
        On_Dialogs(Sub(D)
                       ' Any dialog with a combo box is treated as the file dialog. Fn is read
                       ' when the dialog opens, so setting it to Xls switches the second import's
                       ' file.
                       If All_Of(Of ComboBox)(D).Count > 0 Then Pick_File(D, Fn)
                   End Sub)
        F.从txt文件导入ToolStripMenuItem.PerformClick() : Fz.Pump(300)
        Assert.That(Fz.Msgs.Any(Function(m) m.Contains("ZZ")), [Is].True, "bad line reported: " & String.Join("|", Fz.Msgs))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(2))
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(240D))
        Fn = Xls
        F.从Excel文件导入ToolStripMenuItem.PerformClick() : Fz.Pump(300)
        Assert.That(CDec(F.txthjje.Text), [Is].EqualTo(390D))
        Pay_With("现金", 390)
        Click(F.BtnJs_Cash)
        Assert.That(CDec(Fz.Q("select sum(数量) from 零售明细表")), [Is].EqualTo(6D))
    End Sub

    <Test> Public Sub Spoken_Prompt_Reaches_The_Speech_Stand_In()
        Dim Bin = IO.Path.Combine(Fz.DbDir, "bin"), Said = IO.Path.Combine(Fz.DbDir, "said.txt")
        IO.Directory.CreateDirectory(Bin)
        ' The script writes whatever arrives on its standard input into said.txt.
        IO.File.WriteAllText(IO.Path.Combine(Bin, "espeak-ng"), "#!/bin/sh" & vbLf & "cat > '" & Said & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Bin, "espeak-ng")).WaitForExit()
        Dim OldPath = Environment.GetEnvironmentVariable("PATH")
        Try
            ' The script's folder is put first on PATH and restored in Finally, together with the
            ' sound setting.
            Environment.SetEnvironmentVariable("PATH", Bin & ":" & OldPath)
            Dim F = Open_Qt()
            Loc_Int_Sound_Use = 1
            On_Dialogs(Sub(D) D.Close())
            Click(F.btnhyk)
            ' Polling runs up to 50 times, 100 ms apart, until said.txt exists and is not empty.
            ' Its text must then equal the prompt for entering the member card.
            For i = 1 To 50
                If IO.File.Exists(Said) AndAlso IO.File.ReadAllText(Said) <> "" Then Exit For
                Fz.Pump(100)
            Next
            Assert.That(IO.File.ReadAllText(Said), [Is].EqualTo(Loc_Str_Soundext_Hy_input_hykh))
        Finally
            Environment.SetEnvironmentVariable("PATH", OldPath)
            Loc_Int_Sound_Use = 0
        End Try
    End Sub

    <Test> Public Sub Delete_Removes_Only_The_Selected_Line()
        Mk_Sp("A1", 100, 10) : Mk_Sp("B1", 33.3D, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1") : Ring(F, "69B1")
        ' No row is chosen, so the delete acts on the current line, which is B1, the last one
        ' rung. A1 is left, and one deletion is logged.
        Fz.Answers.Enqueue(DialogResult.Yes)
        Click(F.btndel)
        Assert.That(F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("商品编号").Value)), [Is].EqualTo({"A1"}))
        Assert.That(CInt(Fz.Q("select count(*) from 系统日志 where 内容 like '%删除商品%'")), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Bill_Line_Text_Is_Drawn()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        ' The cell's rectangle is taken from the grid, so only the 商品编号 cell of the first row is
        ' inspected.
        Dim R = F.DGV.GetCellDisplayRectangle(F.DGV.Columns("商品编号").Index, 0, False)
        Dim Bmp As New Drawing.Bitmap(F.DGV.Width, F.DGV.Height)
        Using G = Drawing.Graphics.FromImage(Bmp)
            ' The grid is painted into a bitmap through its protected OnPaint, so nothing depends
            ' on the window being on screen.
            Call_Private(F.DGV, "OnPaint", New PaintEventArgs(G, F.DGV.ClientRectangle))
        End Using
        ' The background colour is taken from the cell's top-left inside pixel. Any pixel inside
        ' the one-pixel border that differs from it counts as ink.
        Dim Bg = Bmp.GetPixel(R.Left + 1, R.Top + 1), Ink = 0
        For X = R.Left + 1 To R.Right - 2
            For Y = R.Top + 1 To R.Bottom - 2
                If Bmp.GetPixel(X, Y) <> Bg Then Ink += 1
            Next
        Next
        Assert.That(Ink, [Is].GreaterThan(0), "no text in the line's 商品编号 cell")
    End Sub

    <Test> Public Sub Change_Window_Close_Button_Closes_It()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Ring(F, "69A1")
        Dim Err As Exception = Nothing
        On_Dialogs(Sub(D)
                       ' Paying 150 on 100 leaves change, so the change window opens.
                       If TypeOf D Is frmqt_jywc Then CType(D, frmqt_jywc).txtje1.Text = "150" : CType(D, frmqt_jywc).btnok.PerformClick()
                       If TypeOf D Is frmqt_zl Then
                           Try
                               CType(D, frmqt_zl).btnclose.PerformClick()
                           Catch ex As Exception
                               ' An exception from the close button is kept for the assert below,
                               ' and the window is closed anyway, so BtnJs_Cash can return.
                               Err = ex : D.Close()
                           End Try
                       End If
                   End Sub)
        Click(F.BtnJs_Cash)
        Assert.That(Err, [Is].Null)
        Assert.That(Application.OpenForms.OfType(Of frmqt_zl).Any, [Is].False)
    End Sub

    <Test> Public Sub Exit_System_Signs_Off_In_Shift_Report()
        Mk_Sp("A1", 100, 10)
        Dim F = Open_Qt()
        Sell_Cash(F, "69A1", 100)
        Dim Seen As New List(Of String), Report = "", Sign_Off = False
        On_Dialogs(Sub(D)
                       Seen.Add(D.GetType.Name)
                       ' Leaving through btnexit opens the shift report. The report is cancelled
                       ' with Btnclose2 while Sign_Off is False, and signed off with btndz after
                       ' that.
                       If TypeOf D Is Frmqt_close Then CType(D, Frmqt_close).btnexit.PerformClick()
                       If TypeOf D Is frmexitsystem Then D.Close()
                       If TypeOf D Is frmreport_jbbb Then
                           Dim J = CType(D, frmreport_jbbb)
                           Report = J.txtreport.Text
                           If Sign_Off Then J.btndz.PerformClick() Else J.Btnclose2.PerformClick()
                       End If
                   End Sub)
        Click(F.btnexit)
        ' Cancelling at the report stops the exit, so no frmexitsystem appears and retail stays
        ' open.
        Assert.That(Seen, [Is].EqualTo({"Frmqt_close", "frmreport_jbbb"}), "cancelled at the report")
        Assert.That(Report, Does.Contain("100.00"))
        Assert.That(F.IsDisposed, [Is].False)
        Sign_Off = True
        Click(F.btnexit)
        ' The second round must show the same two windows plus frmexitsystem, and log 对帐退出系统
        ' exactly once.
        Assert.That(Seen.Skip(2), [Is].EqualTo({"Frmqt_close", "frmreport_jbbb", "frmexitsystem"}))
        Assert.That(CInt(Fz.Q("select count(*) from 系统日志 where 内容='对帐退出系统'")), [Is].EqualTo(1))
    End Sub
#End Region
End Class
