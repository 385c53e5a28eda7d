Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1

''' <summary>Helpers of the member and promotion tests: one-shot handlers for modal windows.</summary>
Public Module Mt
    ''' <summary>
    ''' Pending one-shot handlers, checked in the order they were added. Each one returns True when
    ''' it has claimed a window.
    ''' </summary>
    Private Handlers As New List(Of Func(Of Form, Boolean))
    ''' <summary>
    ''' Windows that a handler has already claimed. A window that reaches the hook again is skipped,
    ''' so it never gets a second action.
    ''' </summary>
    Private Seen As New HashSet(Of Form)

    ''' <summary>The next modal window of type T that opens gets Act (run after the window is up).</summary>
    Public Sub Dlg(Of T As Form)(ByVal Act As Action(Of T))
        ' The hook is installed only when none is set. Both lists are emptied at that point, so
        ' entries left from an earlier installation cannot fire.
        If Fz.OnDialog Is Nothing Then
            Handlers.Clear() : Seen.Clear()
            ' The dispatcher offers each opened window to the pending handlers in turn. The first
            ' handler that accepts it is removed and the window is marked as seen.
            Fz.OnDialog = Sub(F)
                              If Seen.Contains(F) Then Exit Sub
                              ' The loop iterates a copy of the list because the matching handler
                              ' is removed from the list inside the loop.
                              For Each H In Handlers.ToList
                                  If H(F) Then Seen.Add(F) : Handlers.Remove(H) : Exit For
                              Next
                          End Sub
        End If
        ' Registration order matters. Two calls for the same type, such as Pick("A1") then
        ' Pick("A2"), serve the first and second windows of that type in that order.
        Handlers.Add(Function(F)
                         ' A window of another type is declined, so the dispatcher moves on to the
                         ' next handler.
                         If Not TypeOf F Is T Then Return False
                         ' BeginInvoke posts the action to the window's own message loop. It
                         ' therefore runs only once the modal window is up, after the code that
                         ' opened it has entered ShowDialog.
                         F.BeginInvoke(Sub()
                                           Try
                                               Act(CType(F, T))
                                           Catch ex As Exception
                                               ' A failing action is logged with a "!!" prefix and
                                               ' the window is closed, so ShowDialog returns
                                               ' instead of waiting forever. The test then fails on
                                               ' its own assertions, with the message available to
                                               ' them.
                                               Fz.Msgs.Add("!! " & ex.ToString) : F.Close()
                                           End Try
                                       End Sub)
                         Return True
                     End Function)
    End Sub

    ''' <summary>
    ''' Reads a single number from the database. Null or DBNull comes back as 0, so a sum over no
    ''' rows reads as 0 rather than throwing.
    ''' </summary>
    Public Function N(ByVal Sql As String) As Decimal
        Dim R = Fz.Q(Sql)
        If R Is Nothing OrElse IsDBNull(R) Then Return 0
        Return CDec(R)
    End Function

    ''' <summary>Adds a member through the record window as the find window's 新增 opens it.</summary>
    Public Sub Add_Member(ByVal F As frmhyxx_find, ByVal Hykh As String, ByVal Xm As String)
        ' The handler must be registered before the click. PerformClick opens the record window
        ' modally and does not return until that window is closed.
        Dlg(Of frmhyxx)(Sub(H)
                            H.txthykh.Text = Hykh : H.TxTxm.Text = Xm
                            H.BtnAdd.PerformClick()
                            H.Close()
                        End Sub)
        F.BtnAdd.PerformClick()
    End Sub

    ''' <summary>A member row as the record window would leave it.</summary>
    Public Sub Hy(ByVal Hykh As String, Optional ByVal Knye As Decimal = 0, Optional ByVal Jf As Decimal = 0, Optional ByVal Lb As String = "")
        ' The row gets the name "会员" followed by the card number, the given category, a discount
        ' of 1, birth date 1990-01-01 with its year, month and day columns filled in, and the
        ' stopped flag off. Balance and points default to 0.
        CNmain.RunSql("insert into 会员信息 (会员卡号,姓名,会员类别,卡内余额,积分点数,折扣,出生日期,出生日期年,出生日期月,出生日期日,停用) values ('" & Hykh & "','会员" & Hykh & "','" & Lb & "'," & Knye & "," & Jf & ",1,'1990-01-01',1990,1,1,false)")
    End Sub

    ''' <summary>Picks a member in the single-choice find window the code opens.</summary>
    Public Sub Pick(ByVal Hykh As String)
        ' The action filters by card number, makes the first result row current and clicks select.
        ' If the search finds nothing, Rows(0) throws, and Dlg logs the error and closes the
        ' window.
        Dlg(Of frmhyxx_find)(Sub(F)
                                 F.UC_find_windows_hy1.txthykh.Text = Hykh
                                 F.BtnFind.PerformClick()
                                 F.DGV.CurrentCell = F.DGV.Rows(0).Cells("会员卡号")
                                 F.BtnSelect_hy_1.PerformClick()
                             End Sub)
    End Sub

    ''' <summary>Answers the VB InputBox with Text.</summary>
    Public Sub Input(ByVal Text As String)
        ' Form matches any type, so this takes whatever modal window opens next. It must be
        ' registered right before the code that shows the input box.
        Dlg(Of Form)(Sub(F)
                         ' All lists controls depth-first, so this is the first text box in that
                         ' order.
                         Dim Tb = All(F).OfType(Of TextBox).First
                         Tb.Text = Text
                         ' The button whose DialogResult is OK is preferred. When there is none,
                         ' the form's AcceptButton is clicked instead.
                         Dim Ok = All(F).OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK)
                         If Ok IsNot Nothing Then Ok.PerformClick() Else F.AcceptButton.PerformClick()
                     End Sub)
    End Sub

    ''' <summary>Brings up the tab page holding B (as the user does) and clicks it.</summary>
    Public Sub Click(ByVal B As Button)
        ' Every enclosing tab page, nested ones included, is made the selected tab of its parent.
        ' This brings the button into view before it is clicked.
        Dim P As Control = B.Parent
        Do While P IsNot Nothing
            ' The code assumes a TabPage's parent is a TabControl, and the cast depends on that.
            If TypeOf P Is TabPage Then CType(P.Parent, TabControl).SelectedTab = CType(P, TabPage)
            P = P.Parent
        Loop
        B.PerformClick()
    End Sub

    ''' <summary>An .xls file with a header row and one data row (NPOI, as the program reads it).</summary>
    Public Sub Xls(ByVal Fn As String, ByVal Cols() As String, ByVal Vals() As String)
        ' NPOI is loaded from the program's own folder and used through late binding on Object.
        ' The file is therefore written by the same library build the program reads with.
        Dim Wt = Reflection.Assembly.LoadFrom(IO.Path.Combine(Fz.ExeDir, "NPOI.Core.dll")).GetType("NPOI.HSSF.UserModel.HSSFWorkbook")
        Dim Wb As Object = Activator.CreateInstance(Wt)
        Dim Sh As Object = Wb.CreateSheet("Sheet1")
        ' Row 0 holds the headers from Cols and row 1 the values from Vals. Vals needs at least as
        ' many entries as Cols. Every cell is written as a string.
        For r = 0 To 1
            Dim Rw As Object = Sh.CreateRow(r)
            For c = 0 To Cols.Length - 1
                Rw.CreateCell(c).SetCellValue(CStr(If(r = 0, Cols(c), Vals(c))))
            Next
        Next
        ' FileMode.Create overwrites an existing file of the same name.
        Using Fs As New IO.FileStream(Fn, IO.FileMode.Create)
            Wb.Write(Fs, False)
        End Using
    End Sub

    ''' <summary>
    ''' The result is a pre-order, depth-first list: each control is followed immediately by all of
    ''' its descendants.
    ''' </summary>
    Public Function All(ByVal C As Control) As IEnumerable(Of Control)
        Dim L As New List(Of Control)
        For Each X As Control In C.Controls
            L.Add(X) : L.AddRange(All(X))
        Next
        Return L
    End Function
End Module

''' <summary>Members: records, recharges, points, settings, card reader and import.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MemberTests
    ''' <summary>
    ''' NUnit calls this before every test. The fixture's STA apartment is what WinForms windows and
    ''' the modal hooks need.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    ''' <summary>
    ''' Opens the member find window the way the user does, through the main window's menu item.
    ''' </summary>
    Private Function Find() As frmhyxx_find
        Dim M = FzMain.Main()
        Return FzMain.Click_Open(Of frmhyxx_find)(M.会员信息ToolStripMenuItem)
    End Function

    <Test> Public Sub Add_Find_Change_Delete_Member()
        Dim F = Find()
        Add_Member(F, "H001", "张三")
        ' The record window's add button must have written the row before Add_Member returns.
        Assert.That(Fz.Q("select 姓名 from 会员信息 where 会员卡号='H001'"), [Is].EqualTo("张三"))
        F.UC_find_windows_hy1.txthykh.Text = "H001"
        F.BtnFind.PerformClick()
        Assert.That(F.DGV.Rows(0).Cells("会员卡号").Value, [Is].EqualTo("H001"))
        ' change name and password
        Dlg(Of frmhyxx)(Sub(H)
                            H.TxTxm.Text = "李四" : H.txtpass.Text = "123"
                            H.BtnChg.PerformClick()
                            H.Close()
                        End Sub)
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("会员卡号")
        F.BtnLook.PerformClick()
        ' The query joins name and password with '/', so one comparison checks both changed
        ' fields.
        Assert.That(Fz.Q("select 姓名 & '/' & 卡密码 from 会员信息 where 会员卡号='H001'"), [Is].EqualTo("李四/123"))
        ' The answer is queued before the delete click that needs it.
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("会员卡号")
        F.BtnDel.PerformClick()
        Assert.That(N("select count(*) from 会员信息"), [Is].EqualTo(0))
    End Sub
    <Test> Public Sub Birthday_Item_Finds_Todays_Members()
        Hy("B1") : Hy("B2")
        ' Only B2's birthday month and day are moved to today. B1 keeps 1 January, so a run on
        ' that date would list it as well.
        CNmain.RunSql("update 会员信息 set 出生日期月=" & Now.Month & ",出生日期日=" & Now.Day & " where 会员卡号='B2'")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmhyxx_find)(M.zhhy_生日会员ToolStripMenuItem)
        ' Rows with an empty card number are dropped, such as the grid's blank new-row line, so
        ' only real members are compared.
        Dim Ks = F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells("会员卡号").Value)).Where(Function(x) x <> "").ToList
        Assert.That(Ks, [Is].EqualTo({"B2"}))
    End Sub

    <Test> Public Sub Merge_Moves_Balance_Points_And_Records()
        ' A1 holds balance 100 and 10 points, and A2 holds 50 and 5. A1 also gets one points
        ' record.
        Hy("A1", 100, 10) : Hy("A2", 50, 5)
        CNmain.RunSql("insert into 会员积分表 (会员卡号,积分变化,业务) values ('A1',10,'增加积分')")
        Dim M = FzMain.Main()
        ' The first find window the merge opens picks A1 and the second picks A2. This follows the
        ' registration order in Dlg.
        Pick("A1") : Pick("A2")
        ' Three answers are queued in the order the merge needs them: OK, OK, then Yes.
        Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.Yes)
        M.会员合并ToolStripMenuItem.PerformClick()
        ' Pumping lets posted dialog actions and follow-up messages finish before the database is
        ' checked.
        Fz.Pump(100)
        Assert.That(N("select count(*) from 会员信息 where 会员卡号='A1'"), [Is].EqualTo(0))
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='A2'"), [Is].EqualTo(150))
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='A2'"), [Is].EqualTo(15))
        Assert.That(N("select count(*) from 会员积分表 where 会员卡号='A2'"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Change_Card_Number_Carries_Records()
        ' C1 has a balance of 20 and one recharge record. C9 names C1 as its referrer.
        Hy("C1", 20) : Hy("C9")
        CNmain.RunSql("insert into 会员充值记录表 (会员卡号,金额) values ('C1',20)")
        CNmain.RunSql("update 会员信息 set 推荐人='C1' where 会员卡号='C9'")
        Dim M = FzMain.Main()
        ' The card change takes its source member from the find window and the new number, C2,
        ' from the input box.
        Pick("C1") : Input("C2")
        M.会员补卡换卡ToolStripMenuItem.PerformClick()
        Fz.Pump(100)
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='C2'"), [Is].EqualTo(20))
        Assert.That(N("select count(*) from 会员充值记录表 where 会员卡号='C2'"), [Is].EqualTo(1))
        ' The referrer link on another member follows the renamed card as well.
        Assert.That(Fz.Q("select 推荐人 from 会员信息 where 会员卡号='C9'"), [Is].EqualTo("C2"))
    End Sub

    Private Function Hycz(ByVal Hykh As String) As frmhyxx_hycz
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmhyxx_hycz)(M.会员充值ToolStripMenuItem)
        F.txthykh.Text = Hykh
        ' Focus leaves the card box and messages are pumped. Any handling tied to leaving that box
        ' has run before the test types amounts.
        F.txtczje.Focus() : Fz.Pump(50)
        Return F
    End Function

    <Test> Public Sub Cash_Recharge_Adds_Paid_And_Bonus()
        Hy("R1", 10)
        Dim F = Hycz("R1")
        ' Starting balance 10, plus paid 100, plus bonus 20, gives the expected 130 on the card
        ' and in the record's 结余. Only the paid 100 appears in the cash log.
        F.txtczje.Text = "100" : F.txtzsje.Text = "20"
        Fz.Answers.Enqueue(DialogResult.No)
        F.btnok.PerformClick()
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='R1'"), [Is].EqualTo(130))
        Assert.That(N("select 结余 from 会员充值记录表 where 会员卡号='R1'"), [Is].EqualTo(130))
        Assert.That(N("select sum(金额) from 出入金记录 where 会员卡号='R1'"), [Is].EqualTo(100))
    End Sub

    <Test> Public Sub Barcode_Recharge_Routes_By_Prefix_And_Is_Refused()
        Hy("R2", 0)
        ' Non-empty configuration values make both barcode payment paths usable. They are reset in
        ' Finally so later tests see them empty.
        ZFB_config.Config.appId = "app" ' the parameters the vendor's server hands out
        WxPayAPI.WxPayConfig.APPID = "a" : WxPayAPI.WxPayConfig.MCHID = "m" : WxPayAPI.WxPayConfig.KEY = "k" : WxPayAPI.WxPayConfig.BODY = "b"
        Try
            ' Clearing the last payment codes first means the final assertions prove that each
            ' provider received its own code in this run.
            ZFB_F2FPay.ZFB_BarcodePay.Last_Fkm = "" : WxPayAPI.MicroPay.Last_Fkm = ""
            ' Each pair is a payment method and a payment code. The codes differ in their leading
            ' digits, and each must reach its own provider.
            For Each C In {New String() {"支付宝", "281234567890"}, New String() {"微信", "131234567890"}}
                Dim F = Hycz("R2")
                F.txtczje.Text = "50" : F.cmbjsfs.Text = C(0)
                ' The code-entry window that opens when the recharge is confirmed gets that pair's
                ' payment code.
                Dlg(Of frmpay_input_fkm)(Sub(P)
                                             P.txtfkm.Text = C(1)
                                             P.btnok.PerformClick()
                                         End Sub)
                F.btnok.PerformClick()
                ' Both providers refuse the payment, so the newest message must report the
                ' failure.
                Assert.That(Fz.Msgs.Last, Does.StartWith("支付失败"))
                F.Close()
            Next
            Assert.That(ZFB_F2FPay.ZFB_BarcodePay.Last_Fkm, [Is].EqualTo("281234567890"))
            Assert.That(WxPayAPI.MicroPay.Last_Fkm, [Is].EqualTo("131234567890"))
            ' A refused payment leaves the balance at 0 and writes no recharge record.
            Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='R2'"), [Is].EqualTo(0))
            Assert.That(N("select count(*) from 会员充值记录表"), [Is].EqualTo(0))
        Finally
            ZFB_config.Config.appId = "" : WxPayAPI.WxPayConfig.APPID = ""
        End Try
    End Sub

    <Test> Public Sub Paid_Barcode_Recharge_Whose_Save_Fails_Is_Reported()
        Hy("R3", 0)
        WxPayAPI.WxPayConfig.APPID = "a" : WxPayAPI.WxPayConfig.MCHID = "m" : WxPayAPI.WxPayConfig.KEY = "k" : WxPayAPI.WxPayConfig.BODY = "b"
        ' The WeChat path is set to report the payment as received. The flag is cleared in Finally
        ' so other tests see the default again.
        WxPayAPI.MicroPay.Test_Set_Answer_Paid(True)
        Try
            Dim F = Hycz("R3")
            F.txtczje.Text = "50" : F.cmbjsfs.Text = "微信"
            Dlg(Of frmpay_input_fkm)(Sub(P)
                                         P.txtfkm.Text = "131234567890"
                                         P.btnok.PerformClick()
                                     End Sub)
            ' With the recharge table gone, the save after a successful payment fails.
            CNmain.RunSql("drop table 会员充值记录表") ' the top-up cannot be written
            F.btnok.PerformClick()
            ' The user must still be told the money was taken, with the amount 50, while the
            ' balance stays 0.
            Assert.That(Fz.Msgs, Has.Some.Contains("微信已收款 50"), String.Join("|", Fz.Msgs))
            Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='R3'"), [Is].EqualTo(0))
        Finally
            WxPayAPI.MicroPay.Test_Set_Answer_Paid(False) : WxPayAPI.WxPayConfig.APPID = ""
        End Try
    End Sub

    <Test> Public Sub Batch_Recharge_Of_Selected_Members()
        Hy("M1", 1) : Hy("M2", 2) : Hy("M3", 3)
        Dim F = Find()
        ' The filter "M" returns M1, M2 and M3. The test takes them to appear in that order.
        F.UC_find_windows_hy1.txthykh.Text = "M"
        F.BtnFind.PerformClick()
        F.DGV.ClearSelection()
        ' Only the first and third rows are selected, so M2 must stay untouched.
        F.DGV.Rows(0).Selected = True : F.DGV.Rows(2).Selected = True
        ' Every selected member gets 10 paid plus 5 bonus. M1 goes from 1 to 16 and M3 from 3 to
        ' 18, while M2 stays at 2.
        Dlg(Of frmhyxx_mult_cz)(Sub(C)
                                    C.txtczje.Text = "10" : C.txtzsje.Text = "5"
                                    C.btnok.PerformClick()
                                End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.批量充值ToolStripMenuItem.PerformClick()
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='M1'"), [Is].EqualTo(16))
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='M2'"), [Is].EqualTo(2))
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='M3'"), [Is].EqualTo(18))
    End Sub

    <Test> Public Sub Recharge_Detail_Lists_The_Recharge()
        Hy("D1")
        Dim F = Hycz("D1")
        F.txtczje.Text = "30"
        Fz.Answers.Enqueue(DialogResult.No)
        F.btnok.PerformClick()
        Dim M = FzMain.Main()
        Dim R = FzMain.Click_Open(Of frmhyxx_hycz_find)(M.zhhy_充值消费明细ToolStripMenuItem)
        R.BtnFind.PerformClick()
        ' Every cell of every row is flattened into one '|'-joined string. The checks then don't
        ' depend on column order or names.
        Dim Txt = String.Join("|", R.DGV.Rows.Cast(Of DataGridViewRow).SelectMany(Function(x) x.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value))))
        Assert.That(Txt, Does.Contain("D1"))
        Assert.That(Txt, Does.Contain("30"))
    End Sub

    <Test> Public Sub Add_Use_And_Cancel_Points()
        Hy("J1")
        Dim M = FzMain.Main()
        ' Points start at 0, so after adding 100 the member holds exactly 100.
        Dim A = FzMain.Click_Open(Of frmhyxx_jf_add)(M.增加积分ToolStripMenuItem)
        A.txthykh.Text = "J1" : A.txtjf.Text = "100"
        A.btnok.PerformClick()
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='J1'"), [Is].EqualTo(100))
        Dim U = FzMain.Click_Open(Of frmhyxx_jf_use)(M.使用积分ToolStripMenuItem)
        ' Get_Hyxx is called directly to load the member into the window before points are used.
        U.txthykh.Text = "J1" : U.Get_Hyxx()
        U.txtjf.Text = "30"
        Fz.Answers.Enqueue(DialogResult.No)
        U.btnok.PerformClick()
        ' 100 − 30 = 70. The cancel window below should then list exactly that one use.
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='J1'"), [Is].EqualTo(70))
        Dim C = FzMain.Click_Open(Of frmhyxx_jf_canceluse)(M.撤消使用积分ToolStripMenuItem)
        C.txthykh.Text = "J1" : C.Get_Hyxx()
        Assert.That(C.DGV.Rows.Count, [Is].EqualTo(1))
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Cancelling the use restores the 30 points, giving 100 again, and removes the entry from
        ' the list.
        C.btnok.PerformClick()
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='J1'"), [Is].EqualTo(100))
        Assert.That(C.DGV.Rows.Count, [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Points_Overdraw_Refused()
        Hy("J2", 0, 10)
        Dim M = FzMain.Main()
        Dim U = FzMain.Click_Open(Of frmhyxx_jf_use)(M.使用积分ToolStripMenuItem)
        U.txthykh.Text = "J2" : U.Get_Hyxx()
        ' 11 is one more than the 10 points the member holds, so the use must be refused and the
        ' points left at 10.
        U.txtjf.Text = "11"
        U.btnok.PerformClick()
        Assert.That(Fz.Msgs, Has.Some.Contains("不能超出"))
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='J2'"), [Is].EqualTo(10))
    End Sub

    <Test> Public Sub Points_Exchange_Undone_When_Deduction_Fails()
        Hy("J3", 0, 100)
        ' One product, A1, is created with a single colour and size. The next line stocks 10 of it
        ' in 总仓.
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,成本单价,单位,使用) values ('A1','品A1','均色','均码','均色','均码',100,100,1,0,'件',1)")
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','A1','均色','均码',10)")
        Dim U = FzMain.Click_Open(Of frmhyxx_jf_use)(FzMain.Main().使用积分ToolStripMenuItem)
        ' Focus leaves the card box and messages are pumped, so the member is loaded before the
        ' exchange fields are filled.
        U.txthykh.Text = "J3" : U.txtjf.Focus() : Fz.Pump(50)
        U.txtjf.Text = "30" : U.cmbck.Text = "总仓"
        U.lbspbh1.Text = "A1" : U.lbspys1.Text = "均色" : U.lbspcm1.Text = "均码" : U.txtSL1.Text = "1"
        ' Dropping the points table makes the points update fail after the exchange has been
        ' started.
        CNmain.RunSql("drop table 会员积分表") ' the points record cannot be written
        U.btnok.PerformClick()
        Assert.That(Fz.Msgs, Has.Some.Contains("更新会员积分失败"))
        ' The failure must roll everything back. No retail document remains, stock is back at 10
        ' and the member still has 100 points.
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0), "exchange document kept")
        Assert.That(N("select 数量 from spyscmb where 商品编号='A1'"), [Is].EqualTo(10))
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='J3'"), [Is].EqualTo(100))
    End Sub

    <Test> Public Sub Member_Settings_And_Both_Points_Rates()
        CNmain.RunSql("insert into 会员类别 (类别名称,折扣) values ('金卡',0.8)")
        CNmain.RunSql("insert into 类别 (类别,项目) values ('上衣','商品')")
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        ' Switches the settings window to the member page. The member page is then found among the
        ' panel's controls.
        S.Set_CurFrm(S.btnhy)
        Dim H = S.panset.Controls.OfType(Of frmset_hy).First
        H.opthy_jjfs_hylbzk.Checked = True
        H.Btnsave.PerformClick()
        ' The chosen pricing option is stored under 会员计价方式 as 会员类别折扣.
        Assert.That(Fz.Q("select 值 from 新系统设置 where 参数名='会员计价方式'"), [Is].EqualTo("会员类别折扣"))
        ' The first row of the category rate dialog is set to 5. It is taken to be the 金卡 row
        ' inserted above.
        Dlg(Of frmset_hy_jfhs_hylb)(Sub(D)
                                        D.DGV.Rows(0).Cells("积分换算比率").Value = 5D
                                        D.btnsave.PerformClick()
                                    End Sub)
        ' Click is used because the button sits on a tab page that must be shown first.
        Click(H.btnjf_hs_hylb)
        ' The first row of the product category dialog is set to 2. It is taken to be 上衣.
        Dlg(Of frmset_hy_jfhs_splb)(Sub(D)
                                        D.DGV.Rows(0).Cells("积分换算比率").Value = 2D
                                        D.btnsave.PerformClick()
                                    End Sub)
        Click(H.btnjf_hs_splb)
        ' The two rates land in 类别积分设置表, told apart by 项目 (会员 or 商品) and keyed by category.
        Assert.That(N("select 积分比率 from 类别积分设置表 where 项目='会员' and 类别编号='金卡'"), [Is].EqualTo(5), String.Join("|", Fz.Msgs))
        Assert.That(N("select 积分比率 from 类别积分设置表 where 项目='商品' and 类别编号='上衣'"), [Is].EqualTo(2))
    End Sub

    <Test> Public Sub Import_Members_From_Excel_But_None_From_A_File_Without_Card_Numbers()
        ' The 22 header names that the import reads, in column order. The values passed to Import
        ' must line up with them.
        Dim Cols = "会员卡号,姓名,证件号,联系电话,手机,email,qq,出生日期,联系地址,备注,会员类别,允许透支消费上限,卡密码,不享受优惠,折扣,设有消费次数,允许消费次数,积分点数,设有消费时间,起始消费时间,终止消费时间,卡内余额".Split(","c)
        Dim M = FzMain.Main()
        ' Writes the workbook and answers the file picker with its path. Answers are cleared and
        ' refilled with Yes so nothing left from earlier runs reaches the import, then the menu
        ' item is clicked.
        Dim Import = Sub(Fn As String, Vals As String)
                         Xls(Fn, Cols, Vals.Split(","c))
                         Dlg(Of FrmFrom_Select_file)(Sub(D)
                                                         D.TxtPath_Filename.Text = Fn
                                                         D.btnok.PerformClick()
                                                     End Sub)
                         Fz.Answers.Clear() : Fz.Answers.Enqueue(DialogResult.Yes)
                         M.从excel文件导入会员信息ToolStripMenuItem.PerformClick()
                         Fz.Pump(100)
                     End Sub
        ' The card number, the first value, is empty here, so the import must add no members.
        Import(IO.Path.Combine(Fz.DbDir, "hy0.xls"), ",王五,,,139,,,1980-05-06,,,银卡,0,,否,0.9,否,0,40,否,,,60")
        Assert.That(N("select count(*) from 会员信息"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        ' The same row with card number X1 is imported with 40 points and a balance of 60. The
        ' unknown category 银卡 must also be created.
        Import(IO.Path.Combine(Fz.DbDir, "hy.xls"), "X1,王五,,,139,,,1980-05-06,,,银卡,0,,否,0.9,否,0,40,否,,,60")
        Assert.That(Fz.Q("select 姓名 from 会员信息 where 会员卡号='X1'"), [Is].EqualTo("王五"), String.Join("|", Fz.Msgs))
        Assert.That(N("select 积分点数 from 会员信息 where 会员卡号='X1'"), [Is].EqualTo(40))
        Assert.That(N("select 卡内余额 from 会员信息 where 会员卡号='X1'"), [Is].EqualTo(60))
        Assert.That(N("select count(*) from 会员类别 where 类别名称='银卡'"), [Is].EqualTo(1))
    End Sub
    <Test> Public Sub Member_Refused_Once_Uses_Reach_The_Allowed_Count()
        Hy("C1")
        ' Both the allowed count and the used count are 2, so the next use is over the limit.
        CNmain.RunSql("update 会员信息 set 设有消费次数=true,允许消费次数=2,消费次数=2 where 会员卡号='C1'")
        Dim M = FzMain.Main()
        ' The card window is created directly and shown modally below, so the hook is what fills
        ' it in.
        Dim G As New frmhyxx_GetHykh(False, "消费", False, False)
        Dlg(Of frmhyxx_GetHykh)(Sub(D)
                                    D.txthykh.Text = "C1" : D.btnok.PerformClick()
                                    ' Closing a window that stayed open after OK makes ShowDialog
                                    ' return. A refused member then yields a result other than OK.
                                    If D.Visible Then D.Close()
                                End Sub)
        Dim R = G.ShowDialog()
        Assert.That(R, [Is].Not.EqualTo(DialogResult.OK), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Msgs, Has.Some.Contains("消费次数已用完"))
    End Sub
    <Test> Public Sub Change_Member_Password_From_Retail()
        Hy("P1")
        CNmain.RunSql("update 会员信息 set 卡密码='111' where 会员卡号='P1'")
        Dim M = FzMain.Main()
        Dim Q = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        ' Both handlers must be in place before the password button is clicked. The card window
        ' opens first and the new-password window second.
        Dlg(Of frmhyxx_GetHykh)(Sub(D)
                                    D.txthykh.Text = "P1" : D.btnok.PerformClick()
                                End Sub)
        Dlg(Of frmhyxx_Input_New_Pass)(Sub(D)
                                           ' The first attempt, 222 against 333, does not match
                                           ' and must be refused with a message. The second, abc
                                           ' twice, is saved.
                                           D.txtpass1.Text = "222" : D.txtpass2.Text = "333" : D.btnok.PerformClick()
                                           D.txtpass1.Text = "abc" : D.txtpass2.Text = "abc" : D.btnok.PerformClick()
                                       End Sub)
        Q.BtnHy_Chg_pass.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs, Has.Some.Contains("两次录入的密码不同"), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select 卡密码 from 会员信息 where 会员卡号='P1'"), [Is].EqualTo("abc"), String.Join("|", Fz.Msgs))
        Dim C As New frmhyxx_CheckPass("P1")
        Dim Res As DialogResult
        Mt.Dlg(Of frmhyxx_CheckPass)(Sub(D)
                                         D.txtpass.Text = "xyz" : D.btnok.PerformClick()
                                         ' "xyz" is rejected with a message. "ABC" must then be
                                         ' accepted against the stored "abc".
                                         D.txtpass.Text = "ABC" : D.btnok.PerformClick()
                                     End Sub)
        Res = C.ShowDialog()
        Assert.That(Res, [Is].EqualTo(DialogResult.OK), "password check ignores case")
        Assert.That(Fz.Msgs, Has.Some.Contains("会员密码不正确"))
    End Sub

    ''' <summary>Clicks a button on a tab page the window has removed.</summary>
    Private Sub Clk(ByVal B As Control)
        ' OnClick is protected, so it is found by reflection on the control's runtime type.
        ' Button.PerformClick raises Click only when the button can be selected, which a button on
        ' a removed tab page cannot be.
        B.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(B, {EventArgs.Empty})
        ' Pumping lets whatever the click posted run before the test reads the messages.
        Fz.Pump(50)
    End Sub

    <Test> Public Sub IC_Card_Reader_Connect_Read_And_Write()
        ' Points the card reader code at the test's database folder, where the card file is looked
        ' for.
        Environment.SetEnvironmentVariable("FZSALE_IC_DIR", Fz.DbDir)
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.Set_CurFrm(S.btnhy)
        Dim H = S.panset.Controls.OfType(Of frmset_hy).First
        ' No COM1.card file exists yet, so connecting must fail.
        Clk(H.btnConnect)
        Assert.That(Fz.Msgs.Last, Does.Contain("打开串口失败"), "no reader without the card file")
        ' The card file is 260 bytes. It holds the values 0 to 255 in order, followed by four
        ' fixed bytes.
        Dim Card(259) As Byte
        For i = 0 To 255 : Card(i) = CByte(i) : Next
        Card(256) = &HA1 : Card(257) = &HB2 : Card(258) = &HC3 : Card(259) = 3
        Dim Fn = IO.Path.Combine(Fz.DbDir, "COM1.card")
        IO.File.WriteAllBytes(Fn, Card)
        Clk(H.btnConnect)
        Assert.That(Fz.Msgs.Last, Does.Contain("连接测试成功"), String.Join("|", Fz.Msgs))
        Dim Fd As Integer, Err As String = "", Txt As String = ""
        Assert.That(WindowsApplication1.IC.IC_Link(Fd, Err), [Is].True, Err)
        Assert.That(WindowsApplication1.IC.IC_Read(Fd, Txt), [Is].True)
        ' The text read starts with the hex of the first 16 bytes, 00 through 0F.
        Assert.That(Txt, Does.StartWith("000102030405060708090A0B0C0D0E0F"))
        Dim Data = "00112233445566778899AABBCCDDEEFF"
        ' Writing is refused until the card password has been checked. "FFFFFF" fails the check
        ' and "A1B2C3" passes it.
        Assert.That(WindowsApplication1.IC.IC_Write(Fd, Data, Err), [Is].False, "write refused before the card password")
        Assert.That(WindowsApplication1.IC.IC_Check_Pass(Fd, "FFFFFF", Err), [Is].False)
        Assert.That(WindowsApplication1.IC.IC_Check_Pass(Fd, "A1B2C3", Err), [Is].True, Err)
        Assert.That(WindowsApplication1.IC.IC_Write(Fd, Data, Err), [Is].True, Err)
        Dim Back = IO.File.ReadAllBytes(Fn)
        ' After the write, the 16 bytes at offset 0x40 (64) of the card file must equal the
        ' written data.
        Assert.That(BitConverter.ToString(Back, &H40, 16).Replace("-", ""), [Is].EqualTo(Data))
        Assert.That(WindowsApplication1.IC.IC_close(Fd), [Is].True)
    End Sub
End Class
