Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>Helpers of the start tests: staff rows, modal dialogs handled once, keys on a form.</summary>
Public Module StartHelp
    ''' <summary>Adds a staff member; a new group holding Rights is made when Group is not 系统管理员.</summary>
    Public Sub Add_Yg(ByVal Gh As String, ByVal Pass As String, Optional ByVal Group As String = "系统管理员", Optional ByVal Rights As String = "")
        ' The default group 系统管理员 gets no new row here, so only other group names are inserted
        ' into 员工用户组, with Rights as the 权限 text, written as colon-wrapped names such as
        ' ':进入系统::零售登录:'.
        If Group <> "系统管理员" Then CNmain.RunSql("insert into [员工用户组] ([名称],[权限]) values ('" & Group & "','" & Rights & "')")
        ' Each added staff member belongs to store 总店, is named 员工 followed by the number (for
        ' example 员工002), and gets ':所有仓库::所有门店:' as personal store and warehouse rights.
        CNmain.RunSql("insert into [员工信息] ([工号],[姓名],[密码],[用户组],[门店名称],[门店仓库权限]) values ('" & Gh & "','员工" & Gh & "','" & Pass & "','" & Group & "','总店',':所有仓库::所有门店:')")
        ' Rereads the 员工 values after the inserts; the tests call Add_Yg before they create the
        ' frmenter that lists staff or check rights.
        Mdl_填充.SysVal_read("员工")
    End Sub

    ''' <summary>Runs Act once on each modal form of type T that opens (other modal forms are left alone).</summary>
    Public Sub OnDlg(Of T As Form)(ByVal Act As Action(Of T))
        ' Done is captured by the lambda, so the once-only rule holds per OnDlg call. If the
        ' handler is invoked again for the same form instance, Done.Add returns False and Act is
        ' skipped; a new instance of T is a new key and is handled again.
        Dim Done As New HashSet(Of Form)
        Fz.OnDialog = Sub(F)
                          ' run outside the timer's tick, so that message boxes it raises are answered
                          If TypeOf F Is T AndAlso Done.Add(F) Then F.BeginInvoke(Sub() Act(CType(F, T)))
                      End Sub
    End Sub

    ''' <summary>Logs in through a frmenter dialog: 工号, password, 进入.</summary>
    Public Sub Enter(ByVal F As frmenter, ByVal Gh As String, ByVal Pass As String)
        ' Text is written directly rather than picked from the list, which lets a test submit an
        ' empty or unknown 工号 such as 999.
        F.Cmbgh.Text = Gh : F.TxtPass.Text = Pass
        ' PerformClick raises the button's Click, so the form runs its own checks; callers then
        ' read F.DialogResult, which the tests expect to stay None when the login is refused.
        F.Btnenter.PerformClick()
    End Sub

    ''' <summary>
    ''' Presses a key on a form without real input, so that the form's key handling runs, as for F9
    ''' and F12 in the shortcut test.
    ''' </summary>
    Public Sub Key(ByVal F As Form, ByVal K As Keys)
        ' GetMethod on Control finds the protected instance method, and Invoke dispatches
        ' virtually, so an override on the form's own type runs as well.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, New Object() {New KeyEventArgs(K)})
        Fz.Pump(100)
    End Sub

    ''' <summary>
    ''' Gives Nothing when no form of type T is open, and the tests use that to assert that a window
    ''' did not open.
    ''' </summary>
    Public Function Open_Of(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault
    End Function

    Public Function Logs(ByVal Gh As String, ByVal Nr As String) As Integer
        ' LIKE with a trailing % counts every row for Gh whose 内容 starts with Nr, so
        ' Logs("001","更换操作员 原:001,新:002") also matches a longer text that begins this way.
        Return CInt(Fz.Q("select count(*) from [系统日志] where [工号]='" & Gh & "' and [内容] like '" & Nr & "%'"))
    End Function
End Module

''' <summary>The login window, supervisor re-authorisation, change of one's own password; the rights rule.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StartTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub Login_Lists_And_Accepts_Seeded_Staff()
        ' Cleared first, so the later equality with 001 can only come from this login.
        OC_Curr_Gh = ""
        ' Emptying 系统日志 ties the expected count of exactly 1 to this one login.
        CNmain.RunSql("delete from [系统日志]")
        ' The argument names the right the login needs, as the supervisor test shows with 零售_取消交易;
        ' 进入系统 is the plain login.
        Dim F As New frmenter("进入系统")
        F.Show() : Fz.Pump()
        ' 001 is expected in the list without being added here, and it logs in with an empty
        ' password.
        Assert.That(F.Cmbgh.Items.Cast(Of Object).Select(Function(x) x.ToString), Does.Contain("001"))
        StartHelp.Enter(F, "001", "")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK))
        Assert.That(OC_Curr_Gh, [Is].EqualTo("001"))
        Assert.That(StartHelp.Logs("001", "进入系统"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Login_Refuses_Empty_Unknown_And_Wrong_Password()
        StartHelp.Add_Yg("002", "Abc")
        Dim F As New frmenter("进入系统")
        F.Show() : Fz.Pump()
        ' Each C holds the 工号, the password and the expected message. 'abc' differs from the
        ' stored 'Abc' only in case, so the password comparison is expected to be case-sensitive.
        For Each C In {({"", "", "请先选择工号！"}), ({"999", "", "工号不存在，请重新选择！"}), ({"002", "abc", "密码不正确，请重新输入！"})}
            ' Cleared for each case, so the list holds only that case's messages.
            Fz.Msgs.Clear()
            StartHelp.Enter(F, C(0), C(1))
            Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.None), C(2))
            ' Equality with a one-element array requires exactly one message per refused attempt.
            Assert.That(Fz.Msgs, [Is].EqualTo({C(2)}))
        Next
        ' Three refused attempts leave the current staff as it was.
        Assert.That(OC_Curr_Gh, [Is].EqualTo("001"))
        ' The same form instance is reused after the refusals and still accepts a correct login.
        StartHelp.Enter(F, "002", "Abc")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK))
        Assert.That(OC_Curr_Gh, [Is].EqualTo("002"))
    End Sub

    <Test> Public Sub Login_Hides_Staff_With_The_Hide_Right()
        ' 002's group also holds 进入系统, and 003's holds only the hide right; both are expected to
        ' be hidden, so the hide right wins.
        StartHelp.Add_Yg("002", "", "隐藏组", ":进入系统::登录时隐藏此工号:")
        StartHelp.Add_Yg("003", "", "隐藏组2", ":登录时隐藏此工号:")
        StartHelp.Add_Yg("004", "")
        Dim F As New frmenter("进入系统")
        F.Show() : Fz.Pump()
        ' EqualTo also checks order: 001 comes before 004, and 002 and 003 are absent.
        Assert.That(F.Cmbgh.Items.Cast(Of Object).Select(Function(x) x.ToString), [Is].EqualTo({"001", "004"}))
    End Sub

    <Test> Public Sub Supervisor_Authorisation_Needs_The_Right()
        ' This group holds 进入系统 and 零售登录 but not 零售_取消交易, the right the dialog below asks for.
        StartHelp.Add_Yg("002", "", "收银员", ":进入系统::零售登录:")
        Dim F As New frmenter("零售_取消交易")
        F.Show() : Fz.Pump()
        StartHelp.Enter(F, "002", "")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.None))
        ' The refusal message names the missing right inside 【】.
        Assert.That(Fz.Msgs.Last, Does.Contain("此操作需要【零售_取消交易】权限"))
        ' 001 belongs to 系统管理员 and passes on the same form after the refusal.
        StartHelp.Enter(F, "001", "")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK))
        Assert.That(OC_Curr_Gh, [Is].EqualTo("001"), "a supervisor's authorisation keeps the operator")
        ' several rights separated by | : any one is enough
        Dim F2 As New frmenter("零售_取消交易|零售登录")
        ' 002 holds 零售登录, one of the two names after the |, which is enough to be accepted.
        F2.Show() : Fz.Pump()
        StartHelp.Enter(F2, "002", "")
        Assert.That(F2.DialogResult, [Is].EqualTo(DialogResult.OK))
    End Sub

    <Test> Public Sub Change_Own_Password_From_Login()
        Dim F As New frmenter("进入系统")
        F.Show() : Fz.Pump()
        StartHelp.OnDlg(Of frmchgpass)(Sub(D)
                                    ' 001's password is empty, so the old password "x" is wrong
                                    ' and gives the first message.
                                    D.cmbgh.Text = "001" : D.txtoldpass.Text = "x" : D.txtnewpass.Text = "n1" : D.txtnewpass2.Text = "n1"
                                    D.btnok.PerformClick()       ' wrong old password
                                    ' The old password is now correct, but n1 and n2 differ, which
                                    ' gives the second message.
                                    D.txtoldpass.Text = "" : D.txtnewpass2.Text = "n2"
                                    D.btnok.PerformClick()       ' new passwords differ
                                    D.txtnewpass2.Text = "n1"
                                    ' All fields now agree, so the third submit saves n1.
                                    D.btnok.PerformClick()
                                End Sub)
        F.BtnChgpass.PerformClick()
        Assert.That(Fz.Msgs, [Is].EqualTo({"密码不正确，请重新输入！", "两次输入的新密码不一致，请重新输入！", "密码修改成功！"}))
        ' The column holds the new password exactly as it was typed.
        Assert.That(Fz.Q("select [密码] from [员工信息] where [工号]='001'"), [Is].EqualTo("n1"))
        ' The empty password that worked for 001 before is now refused.
        StartHelp.Enter(F, "001", "")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.None), "the old password no longer logs in")
        StartHelp.Enter(F, "001", "n1")
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK))
    End Sub

    <Test> Public Sub Rights_Held_Only_When_The_Group_Holds_Name()
        ' Rights are colon-wrapped names in the group's 权限; 系统设置_查看 is a different name from 系统设置.
        StartHelp.Add_Yg("002", "", "收银员", ":进入系统::零售登录::系统设置_查看:")
        ' Gives 002 a personal warehouse right that its group does not hold.
        CNmain.RunSql("update [员工信息] set [门店仓库权限]=':仓库1[查看]:' where [工号]='002'")
        ' The rights cache is reloaded after the current staff is switched, because checks without
        ' a staff argument are expected to use the current staff.
        OC_Curr_Gh = "002" : OC_Curr_Gh_Qx = MyYgxx.Mdl_相关函数_员工.OC_Read_Ygqx("")
        Assert.That(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售登录", False), [Is].True)
        Assert.That(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售", False), [Is].False, "part of a name is no right")
        ' 002 holds only 系统设置_查看, so a name that is a prefix of a held right is refused, just as
        ' 零售 is above.
        Assert.That(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", False, "002"), [Is].False)
        Assert.That(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", False, "001"), [Is].True, "another staff's rights are read from his group")
        ' the staff's own store and warehouse rights count as well
        Assert.That({MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("仓库1[查看]", False, "002"), MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("所有仓库", False, "002")}, [Is].EqualTo({True, False}))
        ' a form that checks the right refuses, with the code's message, and does not open
        Dim M = FzMain.Main()
        ' Cleared so that the first refusal is the only message compared below.
        Fz.Msgs.Clear()
        ' Nothing means the menu click did not open frmset, because 002 lacks 系统设置.
        Assert.That(FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1), [Is].Null)
        ' The full text is the refusal, two line breaks, then the required right in 【】.
        Assert.That(Fz.Msgs, [Is].EqualTo({"权限不够，操作不允许！" & vbCrLf & vbCrLf & "此操作需要【系统设置】权限"}))
        ' 002 lacks 结帐 as well, so this window is refused in the same way.
        Assert.That(FzMain.Click_Open(Of frmjz)(M.结帐ToolStripMenuItem), [Is].Null)
        Assert.That(Fz.Msgs.Last, Does.Contain("【结帐】"))
    End Sub
End Class

''' <summary>The main window and the system menu.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StartMainTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub LeftBar_Switches_Panels_And_Items_Open_Windows()
        Dim M = FzMain.Main()
        ' The main window starts on the base middle panel.
        Assert.That(M.PanMid_base.Visible, [Is].True)
        ' Shows the seeded operator 001 and store 总店.
        Assert.That(M.Lbcurgh.Text & "|" & M.LbStoreName.Text, [Is].EqualTo("001|总店"))
        FzMain.Click_Open(Of Form)(M.UcLeft_Sale)
        ' Each left-bar click shows its own middle panel and hides the one shown before.
        Assert.That(M.PanMid_sale.Visible And Not M.PanMid_base.Visible, [Is].True)
        FzMain.Click_Open(Of Form)(M.UcLeft_Sys)
        Assert.That(M.PanMid_systool.Visible And Not M.PanMid_sale.Visible, [Is].True)
        ' A non-null result means the menu item opened frmDoc_Find.
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        Assert.That(F, [Is].Not.Null)
    End Sub

    <Test> Public Sub Change_Operator_Closes_Windows_And_Logs()
        StartHelp.Add_Yg("002", "p2")
        ' Uses the default frmmain instance from My.Forms rather than FzMain.Main.
        Dim M = WindowsApplication1.My.MyProject.Forms.frmmain
        M.Show() : Fz.Pump(100)
        Dim Other = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        ' The Yes answer and the frmenter handler must both be in place before the click, because
        ' the click carries out the whole change.
        Fz.Answers.Enqueue(DialogResult.Yes)
        StartHelp.OnDlg(Of frmenter)(Sub(D) StartHelp.Enter(D, "002", "p2"))
        M.更换操作员ToolStripMenuItem.PerformClick()
        Fz.Pump(100)
        Assert.That(Other.IsDisposed, [Is].True, "other windows are closed")
        Assert.That(OC_Curr_Gh, [Is].EqualTo("002"))
        Assert.That(M.Lbcurgh.Text, [Is].EqualTo("002"))
        ' The change is logged under the old operator, with the text 原: followed by the old 工号 and
        ' 新: followed by the new one.
        Assert.That(StartHelp.Logs("001", "更换操作员 原:001,新:002"), [Is].EqualTo(1))
        ' The new operator's login through the dialog adds one 进入系统 row under 002.
        Assert.That(StartHelp.Logs("002", "进入系统"), [Is].EqualTo(1))
        ' answering No changes nothing
        Fz.Answers.Enqueue(DialogResult.No)
        ' The middle-panel button is clicked by invoking its protected OnClick through reflection
        ' on its runtime type; the test expects it to lead to the same confirmation.
        M.Uc_Btn_Mid_chgyg.GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(M.Uc_Btn_Mid_chgyg, {EventArgs.Empty})
        ' Answering No leaves 002 as the operator.
        Assert.That(OC_Curr_Gh, [Is].EqualTo("002"))
        M.Dispose()
    End Sub

    ''' <summary>The command line the program sees (My.Application.CommandLineArgs).</summary>
    Private Sub Args(ByVal ParamArray A() As String)
        Dim App = WindowsApplication1.My.MyProject.Application
        ' Sets the non-public InternalCommandLine through reflection, as a read-only list of A.
        ' Calling Args() with no arguments sets an empty command line.
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(App, New List(Of String)(A).AsReadOnly)
    End Sub

    <Test> Public Sub Switches_LS_TouchScreenLS_And_U()
        ' The Finally clears the switches, so a failing assert does not leave a switch set for
        ' later tests.
        Try
            Args()
            FzMain.Main()
            ' Without switches, no frmqt is open after Main.
            Assert.That(StartHelp.Open_Of(Of frmqt)(), [Is].Null)
            ' Stop and Start run between the runs, so each Main starts from a fresh state.
            Fz.Stop() : Fz.Start()
            Args("/LS")
            FzMain.Main()
            Assert.That(StartHelp.Open_Of(Of frmqt)(), [Is].Not.Null, "/LS opens the retail window after login")
            Fz.Stop() : Fz.Start()
            Args("/TouchScreenLS")
            ' /TouchScreenLS is not expected to count for Check_Is_LS_Windows, yet Main below
            ' still opens frmqt.
            Assert.That(Check_Is_LS_Windows(), [Is].False)
            Dim F As New frmenter("进入系统")
            F.Show() : Fz.Pump()
            Assert.That(F.PanKey.Visible, [Is].True, "number pad on the login")
            FzMain.Main()
            Assert.That(StartHelp.Open_Of(Of frmqt)(), [Is].Not.Null)
            Args("/U")
            ' With /U on the command line the check reports True.
            Assert.That(Check_DbUpdate_Flag(), [Is].True)
            ' without /U the stored flag asks for one upgrade
            Args()
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("数据库升级", "1")
            ' The stored flag 数据库升级=1 gives True on the first call and False on the second, so
            ' reading the flag uses it up.
            Assert.That({Check_DbUpdate_Flag(), Check_DbUpdate_Flag()}, [Is].EqualTo({True, False}))
            Dim L As New frmenter("进入系统")
            L.Show() : Fz.Pump()
            ' With the switches cleared, the login shows no number pad.
            Assert.That(L.PanKey.Visible, [Is].False)
        Finally
            Args()
        End Try
    End Sub

    <Test> Public Sub Settings_And_Lookups_Read_At_Start()
        ' Both values come from the seeded settings read at start.
        Assert.That(OC_Curr_jqbh, [Is].EqualTo("01"))
        Assert.That(OC_Curr_StoreName, [Is].EqualTo("总店"))
        ' the stored vendor addresses cannot be decrypted: the built-in addresses apply
        CNmain.RunSql("insert into [新系统设置] ([参数名],[值]) values ('OCEAN_http_url','QUJD')")
        ' Rereads the settings after the row is inserted, so the stored value is tried before the
        ' built-in address is kept.
        Read_sysinfo()
        Assert.That(OCEAN_http_url, [Is].EqualTo("www.updatehost.example"))
        Assert.That(OCEAN_ftp_listupdate, [Is].EqualTo("ftp://updatehost.example/httpdocs/progam/update_fx.txt"))
    End Sub

    <Test> Public Sub Startup_Notice_And_Reminders()
        ' The notice is stored with LF line breaks, and the dialog is expected to show them as
        ' CRLF.
        write_sysinfo_simp_para("提示", "明天盘点" & vbLf & "请勿开单")
        ' H1's birthday is today and it has no debt; H2 owes 5 and has a 1 January birthday, so
        ' each expected count of 1 comes from a different row.
        CNmain.RunSql("insert into [会员信息] ([会员卡号],[出生日期月],[出生日期日],[零售未付欠款]) values ('H1'," & Today.Month & "," & Today.Day & ",0)")
        CNmain.RunSql("insert into [会员信息] ([会员卡号],[出生日期月],[出生日期日],[零售未付欠款]) values ('H2',1,1,5)")
        Dim Txt As String = Nothing
        StartHelp.OnDlg(Of frmsystem_prompt)(Sub(D)
                                          ' The handler copies the text before it clicks 不再提示,
                                          ' because the dialog is gone once it has been answered.
                                          Txt = D.txtinfo.Text
                                          D.btnnoprompt.PerformClick()
                                      End Sub)
        Dim M = FzMain.Main()
        Assert.That(Txt, [Is].EqualTo("明天盘点" & vbCrLf & "请勿开单"))
        Assert.That(Read_sysinfo_simp_para("提示"), [Is].EqualTo(""), "不再提示 deletes the notice")
        ' 业务提醒 opens by itself (进入软件后自动打开业务提醒窗口 defaults to 1)
        Dim R = StartHelp.Open_Of(Of FrmStart_Promt)()
        ' N finds the single row whose 项目名称 is Item and returns its 数量; Single throws if there is
        ' no such row or more than one.
        Dim N = Function(Item As String) R.DGV.Rows.Cast(Of DataGridViewRow).Single(Function(x) CStr(x.Cells("项目名称").Value) = Item).Cells("数量").Value
        Assert.That({N("当天生日的会员个数"), N("有零售欠款的会员个数")}, [Is].EqualTo({1, 1}))
        ' Both are disposed so that the second Main starts without them and Open_Of below cannot
        ' find R.
        M.Dispose() : R.Dispose()
        ' no notice: no dialog; reminders switched off: no window
        Txt = Nothing : LOC_Int_Auto_Open_ywtx = 0
        FzMain.Main()
        Assert.That(Txt, [Is].Null)
        Assert.That(StartHelp.Open_Of(Of FrmStart_Promt)(), [Is].Null)
    End Sub

    <Test> Public Sub Shortcut_Keys_Open_Their_Windows()
        Dim M = FzMain.Main()
        M.BtnShortCuts_Keys.PerformClick() : Fz.Pump(100)
        ' The button opens the shortcut context menu, which is closed before the keys are sent.
        Assert.That(M.ContextMenu_ShortCuts_Key.Visible, [Is].True)
        M.ContextMenu_ShortCuts_Key.Close()
        ' F9 is expected to open the reminders window.
        StartHelp.Key(M, Keys.F9)
        Assert.That(StartHelp.Open_Of(Of FrmStart_Promt)(), [Is].Not.Null)
        Dim Seen As Boolean = False
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D)
                                       Seen = True
                                       D.btncancel.PerformClick()
                                   End Sub)
        ' F12 opens the exit dialog; its handler cancels, so the window must stay visible and
        ' undisposed.
        StartHelp.Key(M, Keys.F12)
        Assert.That(Seen And M.Visible And Not M.IsDisposed, [Is].True)
    End Sub

    <Test> Public Sub Exit_Logs_And_Backs_Up()
        Dim Bak = Path.Combine(Fz.DbDir, "bak")
        ' The backup goes to a folder under the test database directory, in mode 覆盖.
        LOC_Str_bakdbpath = Bak : LOC_Str_bak_mode = "覆盖"
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D)
                                       ' Checking chkbak before the exit asks for the backup.
                                       D.chkbak.Checked = True
                                       D.btnexit.PerformClick()
                                   End Sub)
        Dim M = FzMain.Main()
        M.退出系统ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        ' Either outcome counts as closed.
        Assert.That(M.IsDisposed Or Not M.Visible, [Is].True)
        ' The backup file is expected under the name fzdb_bak.mdb.
        Assert.That(File.Exists(Path.Combine(Bak, "fzdb_bak.mdb")), [Is].True)
        ' The log is read through a freshly opened connection after the exit.
        CNmain.Close() : DbMain_open()
        Assert.That(StartHelp.Logs("001", "退出系统"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub About_Shows_Version_And_Unregistered()
        Dim M = FzMain.Main()
        Dim Ver As String = Nothing, Reg As String = Nothing, Dog As String = Nothing
        StartHelp.OnDlg(Of frmabout)(Sub(D)
                                  Ver = D.lbver.Text : Reg = D.lbreg.Text : Dog = D.lbdog_serieal_no.Text
                                  D.btnclose.PerformClick()
                              End Sub)
        M.关于系统ToolStripMenuItem.PerformClick()
        ' The about box shows the version of the assembly that holds frmmain.
        Assert.That(Ver, [Is].EqualTo(GetType(frmmain).Assembly.GetName.Version.ToString))
        Assert.That(Reg, [Is].EqualTo("未注册"))
        ' With no registration, the serial label is empty and the main window also shows 未注册.
        Assert.That(Dog, [Is].EqualTo(""))
        Assert.That(M.lbreginfo.Text, [Is].EqualTo("未注册"))
    End Sub

    <Test> Public Sub System_Log_Filtered_By_Date_And_Staff()
        CNmain.RunSql("delete from [系统日志]")
        StartHelp.Add_Yg("002", "")
        ' Adds a 退出系统 row dated three days back for 002, which falls outside the default filter.
        Sysrec_Add(Now.AddDays(-3), "002", "退出系统")
        Dim L As New frmenter("进入系统")
        L.Show() : StartHelp.Enter(L, "002", "")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmreport_sysrec)(M.系统日志ToolStripMenuItem)
        Dim Rows = Function() F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("工号").Value) & CStr(r.Cells("内容").Value)).ToArray
        ' The default filter is today and all staff, so the old row is absent; EquivalentTo
        ' ignores order.
        Assert.That(Rows(), [Is].EquivalentTo({"001更换操作员 原:001,新:002", "001退出系统", "002进入系统"}), "today, all staff")
        F.cmbgh.Text = "002" : F.DTPrq1.Value = Today.AddDays(-5)
        F.btnfind.PerformClick()
        ' Widening the range to five days back and picking 002 brings in the old row. EqualTo
        ' checks order, so today's 进入系统 is expected before the row from three days ago.
        Assert.That(Rows(), [Is].EqualTo({"002进入系统", "002退出系统"}))
        F.txtnr.Text = "退出" : F.btnfind.PerformClick()
        ' The 内容 filter 退出 leaves only the old row.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Toolbox_Menu_Opens_Its_Items()
        Dim M = FzMain.Main()
        FzMain.Click_Open(Of Form)(M.UcLeft_Sys)
        ' A click on the middle tool button shows ContextMenu_tool, whose item below opens the
        ' log.
        FzMain.Click_Open(Of Form)(M.Uc_Btn_Mid_alltool)
        Assert.That(M.ContextMenu_tool.Visible, [Is].True)
        Dim F = FzMain.Click_Open(Of frmreport_sysrec)(M.系统日志ToolStripMenuItem1)
        Assert.That(F, [Is].Not.Null)
    End Sub
End Class

''' <summary>The software update against an FTP server on this machine at the built-in address.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class StartUpdateTests
    ''' <summary>
    ''' The FTP server process; TearDown kills it if it is still running.
    ''' </summary>
    Private Ftp As Process
    Private Root As String
    ''' <summary>
    ''' The start path before the test, restored in TearDown.
    ''' </summary>
    Private Old_Start As String

    <SetUp> Public Sub SetUp()
        Fz.Start()
        Old_Start = OCEAN_ftp_startpath
        ' the program folder: a copy of fzsale.exe (its FileVersion is the current version)
        OCEAN_ftp_startpath = Fz.DbDir
        ' Ftp_re_set is called after each change of OCEAN_ftp_startpath, here and in TearDown.
        Class_ocean.Ftp_re_set()
        File.Copy(Path.Combine(Fz.ExeDir, "fzsale.exe"), Path.Combine(Fz.DbDir, "fzsale.exe"))
        Root = Path.Combine(Fz.DbDir, "ftp")
        ' The folders follow the path part of the built-in address, which Serve asserts.
        Directory.CreateDirectory(Path.Combine(Root, "httpdocs", "progam"))
    End Sub
    <TearDown> Public Sub TearDown()
        If Ftp IsNot Nothing AndAlso Not Ftp.HasExited Then Ftp.Kill() : Ftp.WaitForExit()
        Ftp = Nothing
        OCEAN_ftp_startpath = Old_Start
        Class_ocean.Ftp_re_set()
        Fz.Stop()
    End Sub

    Private Sub Serve(ByVal NewVer As String)
        Dim Dir = Path.Combine(Root, "httpdocs", "progam")
        ' The version file lists the new version and the package name, one key=value per line.
        File.WriteAllText(Path.Combine(Dir, "update_fx.txt"), "新版本=" & NewVer & vbCrLf & "升级包=fzsale_setup.exe" & vbCrLf)
        ' The package content carries the version, so the download can be checked by its text.
        File.WriteAllText(Path.Combine(Dir, "fzsale_setup.exe"), "PACKAGE " & NewVer)
        Dim U = New Uri(OCEAN_ftp_ftppath)
        Assert.That(U.Host & U.AbsolutePath, [Is].EqualTo("updatehost.example/httpdocs/progam/"), "built-in address")
        Dim Script = Path.GetFullPath(Path.Combine(Fz.ExeDir, "..", "..", "..", "..", "stubs", "VendorServer", "update_ftp.py"))
        ' Starts the script with the root folder and the built-in FTP user and password as quoted
        ' arguments; UseShellExecute False starts the executable directly.
        Ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("""{0}"" ""{1}"" ""{2}"" ""{3}""", Script, Root, OCEAN_ftp_userid, OCEAN_ftp_ftppw)) With {.UseShellExecute = False})
        ' Up to 50 connection attempts on port 21, 100 ms apart (about 5 seconds); any exception
        ' means the server is not listening yet, so the loop tries again.
        For i = 1 To 50
            Try
                Using C As New Net.Sockets.TcpClient(U.Host, 21)
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        ' The loop gives up silently, so this assert reports a server that exited instead of
        ' listening.
        Assert.That(Ftp.HasExited, [Is].False, "FTP server listening on port 21")
    End Sub

    Private Function Check() As FrmSet_SoftUpdate
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of FrmSet_SoftUpdate)(M.检查更新ToolStripMenuItem)
        Assert.That(F.lboldversion.Text, [Is].EqualTo("1.0.0.0"))
        F.btnok.PerformClick()
        Dim T0 = Now
        Do
            Fz.Pump(100)
        Loop Until (F.btnok.Enabled AndAlso F.TextBox1.Text.Contains("得到版本信息") AndAlso Fz.Msgs.Count > 0) OrElse (Now - T0).TotalSeconds > 20
        Return F
    End Function

    <Test> Public Sub Newer_Version_Found_And_Downloaded()
        Serve("9.9.9.9")
        ' No answers the question about downloading the new version.
        Fz.Answers.Enqueue(DialogResult.No)
        Dim F = Check()
        Assert.That(F.lbnewversion.Text, [Is].EqualTo("9.9.9.9"))
        Assert.That(Fz.Msgs.Single, Does.StartWith("检测到有新版本"))
        Dim Pkg = Path.Combine(Fz.DbDir, "update", "fzsale_setup.exe")
        Assert.That(File.Exists(Pkg), [Is].False, "answered No: nothing downloaded")
        ' Calls updateXMl directly with the local version file, which puts the package into the
        ' update folder.
        Assert.That(F.updateXMl(OCEAN_ftp_LocalVerInfoFileName), [Is].True)
        Assert.That(File.ReadAllText(Pkg), [Is].EqualTo("PACKAGE 9.9.9.9"))
    End Sub

    <Test> Public Sub Current_Version_And_Unreachable_Server()
        ' No server has been started, so the version file cannot be fetched.
        Check()
        Assert.That(Fz.Msgs, [Is].EqualTo({"版本信息文件不存在,请检查网络是否连接正常！"}))
        ' ToList copies the list first, because disposing forms changes OpenForms during the loop.
        For Each Fm In Application.OpenForms.Cast(Of Form).ToList
            Fm.Dispose()
        Next
        Fz.Msgs.Clear()
        ' The local version file from the failed check is deleted, so the second check reads the
        ' served one.
        File.Delete(OCEAN_ftp_LocalVerInfoFileName)
        Serve("1.0.0.0")
        Dim F = Check()
        Assert.That(Fz.Msgs, [Is].EqualTo({"当前版本已经是最新版本，不需要再升级！"}))
    End Sub
End Class
