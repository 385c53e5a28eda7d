Imports System.IO

Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>The database layer (MyDB over the OleDb stand-in) and the database tools.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class DbTests
    ''' <summary>
    ''' Fz.Start here and Fz.Stop in TearDown bracket every test, so each test begins with the
    ''' harness running and its dialog hooks, queued answers and messages in use.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    ''' <summary>
    ''' Reads the single value of a scalar query such as select count(*) and converts it to Integer.
    ''' A Null result, as from sum over no rows, would fail the conversion, so it is used only for
    ''' counts.
    ''' </summary>
    Private Shared Function N(ByVal Sql As String) As Integer
        Return CInt(Fz.Q(Sql))
    End Function

    ''' <summary>Answers the login for 系统设置 and a file choice with the given file.</summary>
    Private Shared Sub Answer_Login_And_File(ByVal Fn As String)
        ' Replaces any earlier dialog hook. The login form is answered with staff 001 and an empty
        ' password, and the file chooser with Fn. Other forms are left to the test.
        Fz.OnDialog = Sub(F As Form)
                          If TypeOf F Is frmenter Then
                              Dim E = CType(F, frmenter)
                              E.Cmbgh.Text = "001" : E.TxtPass.Text = "" : E.Btnenter.PerformClick()
                          ElseIf TypeOf F Is FrmFrom_Select_file Then
                              Dim S = CType(F, FrmFrom_Select_file)
                              S.TxtPath_Filename.Text = Fn : S.btnok.PerformClick()
                          End If
                      End Sub
    End Sub

    Private Shared Sub Add_Ls(ByVal Djbh As String, ByVal Rq As Date)
        ' ### wraps date literals in the SQL given to CNmain.RunSql, and the date is written with
        ' seconds so the time survives. The header row and its one detail row (quantity 2, amount
        ' 19.9) share Djbh, so moving or deleting by document number takes both.
        CNmain.RunSql("insert into 零售总表 (单据编号,日期,门店名称) values ('" & Djbh & "',###" & Rq.ToString("yyyy-MM-dd HH:mm:ss") & "###,'总店')")
        CNmain.RunSql("insert into 零售明细表 (单据编号,商品编号,数量,金额) values ('" & Djbh & "','SP1',2,19.9)")
    End Sub

    ' ---------------------------------------------------------------- jobs

    <Test> Public Sub Upgrade_Adds_Missing_Tables_And_Columns_Once()
        ' The upgrade's jobs are undone first: four tables and five columns are dropped, and rows
        ' the upgrade seeds are deleted, so one run has everything to rebuild.
        For Each T In {"spysz", "spcmz", "spyscmzjm", "wx_token"}
            CNmain.DB_Table_del(T)
        Next
        CNmain.DB_field_del("新商品信息", "尺码组")
        CNmain.DB_field_del("会员信息", "微信会员")
        CNmain.DB_field_del("会员信息", "微信openid")
        CNmain.DB_field_del("员工信息", "门店仓库权限")
        CNmain.DB_field_del("赠券活动", "折扣商品不能赠送")
        CNmain.RunSql("delete * from 结算方式 where 名称='微信'")
        CNsys.RunSql("delete * from 表格格式 where 名称='助记码'")
        ' H1 exists before 微信会员 is added back, so the check at the end shows the value that
        ' existing rows get from the upgrade ('否').
        CNmain.RunSql("insert into 会员信息 (会员卡号) values ('H1')")
        ' Sets the stored flag that Check_DbUpdate_Flag reads. The asserts around the first run
        ' show that one upgrade clears it.
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("数据库升级", "1")

        ' the start: the stored flag starts one upgrade
        Assert.That(Check_DbUpdate_Flag(), [Is].True)
        ' Both databases are upgraded: DbUpdate_Main on CNmain with the current database type, and
        ' DbUpdate_Sys on CNsys, where the 表格格式 row lives.
        DbUpdate_Main(LOC_Str_DbType) : DbUpdate_Sys()
        Assert.That(Check_DbUpdate_Flag(), [Is].False)

        For Each T In {"spysz", "spcmz", "spyscmzjm", "wx_token"}
            Assert.That(CBool(CNmain.DB_Table_Check_exist(T)), [Is].True, T)
        Next
        Assert.That(CStr(Fz.Q("select 微信会员 from 会员信息 where 会员卡号='H1'")), [Is].EqualTo("否"))
        Assert.That(CStr(Fz.Q("select 门店仓库权限 from 员工信息 where 工号='001'")), [Is].EqualTo(":所有仓库::所有门店:"))
        Assert.That(N("select count(*) from 结算方式 where 名称='微信'"), [Is].EqualTo(1))
        Assert.That(N("select count(*) from spysz where 名称='全部'"), [Is].EqualTo(1))
        Assert.That(CInt(CNsys.GetOneData("select count(*) from 表格格式 where 名称='助记码'")), [Is].EqualTo(1))

        ' Running the upgrade a second time must change no table, column or row count and must
        ' raise no message. This is how the test proves the upgrade can safely run on a database
        ' that is already up to date.
        Dim Before = Snapshot()
        DbUpdate_Main(LOC_Str_DbType) : DbUpdate_Sys()
        Assert.That(Snapshot(), [Is].EqualTo(Before))
        Assert.That(Fz.Msgs, [Is].Empty)
    End Sub

    <Test> Public Sub Upgrade_Goes_On_Past_A_Group_Without_Rights()
        ' A user group whose 权限 is Null is added before upgrading. The deleted 赠券活动 column coming
        ' back, with no message shown, shows that the upgrade still ran its column steps after
        ' meeting that group.
        CNmain.RunSql("insert into 员工用户组 (名称,权限) values ('空组',null)")
        CNmain.DB_field_del("赠券活动", "折扣商品不能赠送")
        DbUpdate_Main(LOC_Str_DbType)
        Assert.That(Fz.Msgs, [Is].Empty)
        Assert.That(CBool(CNmain.DB_Field_Check_exist("赠券活动", "折扣商品不能赠送")), [Is].True)
    End Sub

    ''' <summary>Every table with its columns and row count, of both databases.</summary>
    Private Shared Function Snapshot() As String
        ' Builds one line per table, as name:col1,col2,...,rowcount. It covers CNmain, then CNsys.
        ' Only structure and counts are recorded, not values, so it detects added tables, columns
        ' or rows.
        Dim Sb As New Text.StringBuilder
        For Each Db In {CNmain, CNsys}
            Dim Names() As String = Nothing
            Db.DB_Ret_ALL_TableName(Names)
            ' Table names are sorted so the text does not depend on the order DB_Ret_ALL_TableName
            ' returns them in. The brackets let names with spaces or reserved words be selected.
            For Each T In Names.OrderBy(Function(x) x)
                Dim Ds As DataSet = Nothing
                Db.RunSql("select * from [" & T & "]", Ds)
                Sb.Append(T).Append(":")
                For Each C As DataColumn In Ds.Tables(0).Columns
                    Sb.Append(C.ColumnName).Append(",")
                Next
                Sb.Append(Ds.Tables(0).Rows.Count).AppendLine()
            Next
        Next
        Return Sb.ToString
    End Function

    <Test> Public Sub Special_Sql_Runs_Commands_And_Shows_Select_Rows()
        ' FzMain.Main builds the main window. Click_Open clicks a control and returns the form of
        ' the given type that the click opened.
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.btnsql.PerformClick() : Fz.Pump(100)
        Dim R = S.panset.Controls.OfType(Of frmset_runsql).Single
        ' optmain makes the statement run on the main database. An update runs as a command, while
        ' a select is shown in a frmFrom_Report window, which is why the second click is opened
        ' through Click_Open.
        R.optmain.Checked = True
        R.txtsql.Text = "update 结算方式 set 金额=12.5 where 名称='现金'"
        R.Btnok.PerformClick()
        Assert.That(Fz.Q("select 金额 from 结算方式 where 名称='现金'"), [Is].EqualTo(12.5D))
        R.txtsql.Text = "select 名称,金额 from 结算方式 order by 名称"
        Dim Rep = FzMain.Click_Open(Of frmFrom_Report)(R.Btnok)
        Assert.That(Rep, [Is].Not.Null)
        Dim Dt = CType(Rep.DGV.DataSource, DataTable)
        ' The report's table must hold every row of 结算方式, with the updated 12.5 read back as a
        ' Decimal.
        Assert.That(Dt.Rows.Count, [Is].EqualTo(N("select count(*) from 结算方式")))
        Assert.That(Dt.Select("名称='现金'")(0)("金额"), [Is].EqualTo(12.5D))
    End Sub

    <Test> Public Sub Move_Documents_Out_And_Back_With_An_Empty_Amount()
        Add_Ls("LS-IN", #3/5/2024 10:00:00 AM#)
        ' The document to move gets a Null 找零金额, so the archive and the move back must carry an
        ' empty amount through.
        CNmain.RunSql("update 零售总表 set 找零金额=null where 单据编号='LS-IN'")
        ' LS-OUT is dated outside the range chosen below. Only LS-IN is moved, leaving one row in
        ' 零售总表.
        Add_Ls("LS-OUT", #6/5/2024 10:00:00 AM#)
        ' the template beside the program (under NUnit the program folder is the runner's)
        Dim Emp = Path.Combine(Application.StartupPath, "fzdb_emp.mdb")
        Dim Own_Emp = Not File.Exists(Emp)
        If Own_Emp Then File.Copy(Path.Combine(Fz.ExeDir, "fzdb_emp.mdb"), Emp)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmMoveORDel_DJ)(M.移出单据删除单据ToolStripMenuItem)
        F.DTPrq1.Value = #3/1/2024# : F.DTPrq2.Value = #3/31/2024#
        F.chklsd.Checked = True
        ' The queued Yes answers the move's confirmation prompt. Fz.Pump then lets the window's
        ' queued work finish before the asserts.
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btnmove.PerformClick() : Fz.Pump(100)
        If Own_Emp Then File.Delete(Emp)
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(N("select count(*) from 零售总表 where 单据编号='LS-IN'"), [Is].EqualTo(0))
        Assert.That(N("select count(*) from 零售明细表 where 单据编号='LS-IN'"), [Is].EqualTo(0))
        ' The archive is named 移出单据_*.mdb in Get_Output_Path(). The newest one by write time is
        ' taken, since earlier runs may have left others.
        Dim Fn = Directory.GetFiles(Get_Output_Path(), "移出单据_*.mdb").OrderBy(Function(x) File.GetLastWriteTime(x)).Last
        Dim Arc As New MyDB
        ' Opened on its own connection with user admin and no password. It must hold LS-IN with
        ' its detail amount and its Null 找零金额 unchanged.
        Arc.OpenDb("access", Fn, "admin", "", "")
        Assert.That(CStr(Arc.GetOneData("select 单据编号 from 零售总表")), [Is].EqualTo("LS-IN"))
        Assert.That(Arc.GetOneData("select 金额 from 零售明细表"), [Is].EqualTo(19.9D))
        Assert.That(Arc.GetOneData("select 找零金额 from 零售总表"), [Is].EqualTo(DBNull.Value))
        Arc.Close()

        ' 移回单据: login for 系统设置, then the archive file
        Answer_Login_And_File(Fn)
        M.移回单据ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Assert.That(N("select count(*) from 零售总表 where 单据编号='LS-IN'"), [Is].EqualTo(1))
        Assert.That(Fz.Q("select 日期 from 零售总表 where 单据编号='LS-IN'"), [Is].EqualTo(#3/5/2024 10:00:00 AM#))
        Assert.That(Fz.Q("select 金额 from 零售明细表 where 单据编号='LS-IN'"), [Is].EqualTo(19.9D))
        File.Delete(Fn)
    End Sub

    <Test> Public Sub Delete_Documents_In_Range()
        ' Two 出入金记录 rows, one inside and one outside the chosen range. Deleting with only chkcrj
        ' checked removes just the 5, leaving a sum of 7.
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (5,###2024-03-05###)")
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (7,###2024-04-05###)")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmMoveORDel_DJ)(M.移出单据删除单据ToolStripMenuItem)
        F.DTPrq1.Value = #3/1/2024# : F.DTPrq2.Value = #3/31/2024#
        F.chkcrj.Checked = True
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndel.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Q("select sum(金额) from 出入金记录"), [Is].EqualTo(7D))
    End Sub

    <Test> Public Sub Backup_By_Hand_And_By_Timer_At_Set_Interval()
        Dim BakDir = Path.Combine(Fz.DbDir, "bak")
        ' The backup settings are written and then loaded by read_gsxx and Read_sysinfo. Until
        ' they are loaded, Bak_Db and the timer would not see the new folder, mode and interval.
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("备份数据库路径", BakDir)
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("备份方式", "覆盖")
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("mdb自动备份", "1")
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("mdb自动备份间隔时间", "2")
        read_gsxx() : Read_sysinfo()
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (8.25,###2024-03-05 08:30:00###)")

        ' A backup by hand to LOC_Str_bakdbpath must write fzdb_bak.mdb there. It is deleted so
        ' the timer's own backup can be seen.
        Assert.That(Mdb_Bak.mdb_bak.Bak_Db(LOC_Str_bakdbpath), [Is].True)
        Dim Fn = Path.Combine(BakDir, "fzdb_bak.mdb")
        Assert.That(File.Exists(Fn), [Is].True)
        File.Delete(Fn)

        Dim M = FzMain.Main()
        ' TimerAutoBak_Tick is a private handler, so it is called through reflection, once per
        ' simulated tick.
        Dim Tick = GetType(frmmain).GetMethod("TimerAutoBak_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' With the interval set to 2, the first tick writes nothing and the second writes the
        ' backup. Each tick counts as one minute toward the interval, as the assert messages
        ' state.
        Tick.Invoke(M, {M.TimerAutoBak, EventArgs.Empty})
        Assert.That(File.Exists(Fn), [Is].False, "1 minute of 2")
        Tick.Invoke(M, {M.TimerAutoBak, EventArgs.Empty})
        Assert.That(File.Exists(Fn), [Is].True, "2 minutes")
        Dim B As New MyDB
        B.OpenDb("access", Fn, "admin", "", "")
        Assert.That(B.GetOneData("select 金额 from 出入金记录"), [Is].EqualTo(8.25D))
        B.Close()
    End Sub

    <Test> Public Sub Quick_Setup_Adds_Store_And_Warehouses_For_The_Till()
        Dim M = FzMain.Main()
        ' BtnFastSet opens FrmFirstRun. Saving it with a new store and one warehouse for retail,
        ' wholesale and purchase must create the store, link the warehouse to it, and set till
        ' 01's retail warehouse.
        Dim F = FzMain.Click_Open(Of FrmFirstRun)(M.BtnFastSet)
        F.txtgsmc.Text = "新公司"
        F.cmbjqbh.Text = "01"
        F.cmbstorename.Text = "东门店"
        F.cmbck_ls.Text = "东门仓" : F.cmbck_pf.Text = "东门仓" : F.cmbck_jh.Text = "东门仓"
        F.btnsave.PerformClick()
        Assert.That(N("select count(*) from 门店信息 where 名称='东门店'"), [Is].EqualTo(1))
        Assert.That(CStr(Fz.Q("select 门店名称 from 仓库信息 where 名称='东门仓'")), [Is].EqualTo("东门店"))
        Assert.That(CStr(Fz.Q("select 零售仓库 from 默认机器信息 where 机器编号='01'")), [Is].EqualTo("东门仓"))
        Assert.That(WindowsApplication1.Mdl_读系统表.Read_gsxx_simp_para("公司名称"), [Is].EqualTo("新公司"))
        ' Saving also sets the company name in the settings and the current store held in
        ' OC_Curr_StoreName.
        Assert.That(OC_Curr_StoreName, [Is].EqualTo("东门店"))
    End Sub

    <Test> Public Sub Download_From_The_Set_Address()
        ' A port from 18000 to 18999 is chosen at random so parallel or repeated runs are unlikely
        ' to clash. The listener answers one request with a fixed body.
        Dim Port = 18000 + New Random().Next(1000)
        Dim Url = "http://127.0.0.1:" & Port & "/ace/AccessDatabaseEngine.exe"
        Dim Body = Text.Encoding.ASCII.GetBytes("MZ-fake-installer")
        Using L As New Net.HttpListener
            L.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            L.Start()
            L.BeginGetContext(Sub(Ar)
                                  Dim C = L.EndGetContext(Ar)
                                  C.Response.ContentLength64 = Body.Length
                                  C.Response.OutputStream.Write(Body, 0, Body.Length)
                                  C.Response.Close()
                              End Sub, Nothing)
            ' The download address is read from the settings, so the test checks that the download
            ' form shows exactly this address.
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("Access引擎下载地址", Url)
            ' Answers the first yes/no prompt that Install_AccessDatabaseEngine raises.
            Fz.Answers.Enqueue(DialogResult.No)
            Dim T0 = Now, Seen As String = ""
            ' The first time FrmDown_Excel shows, its address is recorded and the download is
            ' started. On later calls, the form is closed once a message has appeared or ten
            ' seconds have passed, so the modal form cannot hang the test.
            Fz.OnDialog = Sub(F As Form)
                              Dim D = TryCast(F, FrmDown_Excel)
                              If D Is Nothing Then Exit Sub
                              If Seen = "" Then
                                  Seen = D.TxtUrl.Text : D.btndown.PerformClick()
                              ElseIf Fz.Msgs.Count > 0 OrElse (Now - T0).TotalSeconds > 10 Then
                                  D.Close()
                              End If
                          End Sub
            Install_AccessDatabaseEngine()
            Assert.That(Seen, [Is].EqualTo(Url))
        End Using
        ' The file must be saved under update beside the program, byte for byte as served. The
        ' update folder is removed only if nothing else is left in it.
        Dim Saved = Path.Combine(Application.StartupPath, "update", "AccessDatabaseEngine.exe")
        Assert.That(File.ReadAllBytes(Saved), [Is].EqualTo(Body))
        File.Delete(Saved)
        If Not Directory.EnumerateFileSystemEntries(Path.GetDirectoryName(Saved)).Any Then Directory.Delete(Path.GetDirectoryName(Saved))
    End Sub

    ' ---------------------------------------------------------------- jobs that end the program (End):
    ' the clicks run in a child NUnit process (DbEndChild) on this test's database; then this test opens
    ' that database again as the program's start does and checks what the job wrote.

    ''' <summary>Runs DbEndChild.Name in a child process on Fz.DbDir; "" when the child ended by End.</summary>
    Friend Shared Function Run_Child(ByVal Name As String) As String
        ' This process's connections are closed before the child opens the same database folder.
        ' The caller reopens them with Open_Dir.
        CNmain.Close() : CNsys.Close()
        Dim Runner = Path.GetFullPath(Path.Combine(Application.StartupPath, "..", "..", "nunit3-console.exe"))
        ' When no runner sits two folders above the program, the runner is taken from a fixed path
        ' in the user's NuGet package folder.
        If Not File.Exists(Runner) Then Runner = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe")
        Dim Q = ChrW(34)
        ' The runner runs under mono with --inprocess, so the program's End ends the whole child
        ' process. --where selects the single DbEndChild test named by Name.
        Dim Psi As New ProcessStartInfo("mono", Q & Runner & Q & " " & Q & GetType(DbEndChild).Assembly.Location & Q & " --inprocess --noresult --noheader --where " & Q & "test == " & GetType(DbEndChild).FullName & "." & Name & Q)
        Psi.UseShellExecute = False : Psi.RedirectStandardOutput = True
        ' FZT_CHILD_DIR tells DbEndChild which database folder to open. Without it,
        ' DbEndChild.SetUp ignores its tests.
        Psi.EnvironmentVariables("FZT_CHILD_DIR") = Fz.DbDir
        Dim P = Process.Start(Psi)
        Dim Out = P.StandardOutput.ReadToEnd
        P.WaitForExit()
        ' If the child reached its own end, the runner prints a summary containing "Test Count",
        ' because each child test ends in Assert.Fail. An exit code of 0 with no summary therefore
        ' means End stopped it mid-job. Any other outcome returns the child's output as the
        ' failure text.
        Return If(P.ExitCode = 0 AndAlso Not Out.Contains("Test Count"), "", "child did not end:" & vbLf & Out)
    End Function

    ''' <summary>The program's start on the database folder D: settings file, its settings, main database, login 001.</summary>
    Friend Shared Sub Open_Dir(ByVal D As String)
        ' The settings database fzsys.mdb in D is opened and read before the main database. This
        ' way, the main connection follows whatever the child job saved, such as the database
        ' type.
        CNmain.Close() : CNsys.Close()
        Sys_Mdb_PathFilename = Path.Combine(D, "fzsys.mdb")
        DbSys_open() : read_gsxx()
        DbMain_open()
        Read_sysinfo() : System_Init_Val() : Read_Jqbh_Default_Info()
        ' Logs in as staff 001 with that staff member's rights, as the program's login would.
        OC_Curr_Gh = "001"
        OC_Curr_Gh_Qx = MyYgxx.Mdl_相关函数_员工.OC_Read_Ygqx("")
    End Sub

    <Test> Public Sub Clear_All_Data_Keeps_Staff_And_Settings()
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (5,###2024-03-05###)")
        CNmain.RunSql("insert into 新商品信息 (商品编号) values ('SP1')")
        ' Every payment method is given an amount of 99, so the check after the clear shows the
        ' amounts reset to 0 while the rows themselves stay.
        CNmain.RunSql("update 结算方式 set 金额=99")
        ' 期初建帐 is set to 0 beforehand. Reading 1 afterwards shows that the clear sets it again.
        WindowsApplication1.Mdl_读系统表.write_sysinfo_simp_para("期初建帐", "0")
        Assert.That(Run_Child("Clear_All_Data"), [Is].Empty)
        Open_Dir(Fz.DbDir)
        Assert.That(N("select count(*) from 出入金记录") + N("select count(*) from 新商品信息"), [Is].EqualTo(0))
        Assert.That(N("select count(*) from 员工信息 where 工号='001'"), [Is].EqualTo(1))
        Assert.That(N("select count(*) from 结算方式 where 名称='现金'"), [Is].EqualTo(1))
        Assert.That(Fz.Q("select sum(金额) from 结算方式"), [Is].EqualTo(0D))
        Assert.That(LOA_Int_qcjz_flag, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Switch_To_Sql_Server_And_Back()
        Dim SqlDir = Path.Combine(Fz.DbDir, "sql")
        ' FZSALE_SQLDIR names a folder holding fzsql.db, a copy of the shipped main database. The
        ' Finally clears the variable so later tests do not see it.
        Directory.CreateDirectory(SqlDir)
        Environment.SetEnvironmentVariable("FZSALE_SQLDIR", SqlDir)
        File.Copy(Path.Combine(Fz.ExeDir, "fzdb.mdb"), Path.Combine(SqlDir, "fzsql.db"))
        Try
            Assert.That(Run_Child("To_Sql"), [Is].Empty)
            Open_Dir(Fz.DbDir)
            Assert.That(LOC_Str_DbType, [Is].EqualTo("sqlserveroledb"))
            Assert.That(CNmain.ConnString, Does.Contain("fzsql"))
            ' The store is added while the SQL Server database is open, so it must be missing
            ' again after switching back to Access, which opens the Access database as it was.
            Quick_Setup("云店")
            Assert.That(N("select count(*) from 门店信息 where 名称='云店'"), [Is].EqualTo(1))

            Assert.That(Run_Child("To_Access"), [Is].Empty)
            Open_Dir(Fz.DbDir)
            Assert.That(LOC_Str_DbType, [Is].EqualTo("access"))
            Assert.That(N("select count(*) from 门店信息 where 名称='云店'"), [Is].EqualTo(0))
            Quick_Setup("本店")
            Assert.That(N("select count(*) from 门店信息 where 名称='本店'"), [Is].EqualTo(1))
        Finally
            Environment.SetEnvironmentVariable("FZSALE_SQLDIR", Nothing)
        End Try
    End Sub

    ''' <summary>The program at work on the open database: 快速设置 from the main window.</summary>
    Private Shared Sub Quick_Setup(ByVal Store As String)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of FrmFirstRun)(M.BtnFastSet)
        F.cmbstorename.Text = Store
        F.btnsave.PerformClick()
        M.Dispose()
    End Sub

    ''' <summary>An old-version database (wjjxc.mdb) with one of each thing the import reads.</summary>
    Private Shared Sub Make_Old_Db(ByVal Fn As String)
        ' An empty file is written and then opened as access. The tables the import reads are
        ' created in it with one row or two each.
        File.WriteAllBytes(Fn, New Byte() {})
        Dim O As New MyDB
        O.OpenDb("access", Fn, "admin", "", "")
        For Each S In {
            "create table 类别 (id integer, 项目 text, 类别 text, 类别编号 text, 类别层次 integer)",
            "create table 单位信息 (单位 text)", "create table 产地信息 (产地 text)",
            "create table 货架号信息 (货架号 text)", "create table 备注信息 (备注 text)",
            "create table 银行帐户 (名称 text, 金额 money)", "create table 仓库信息 (id integer, 仓库 text)",
            "create table 商品信息 (商品编号 text, 商品名称 text, 条形码 text, 类别 text, 季节 text, 产地 text, 品牌 text, 货架号 text, 停用 integer, 返点商品 integer, 加权平均价 money, 最后进货价 money, 图片路径 text, 商品简介 text)",
            "create table 商品数量 (商品编号 text, 单位1 text, 零售价1 money, 批发价3 money, 商品批发价 money, 进货价1 money, 零售折扣 money, 批发价2 money, 返点率 money, 积分 integer, 最低库存1 money, 最高库存1 money)",
            "create table fz仓库 (商品编号 text, 仓库 text, 颜色 text, 尺码 text, 数量 money)",
            "create table 客户信息 (客户编号 text, 客户 text, 类别 text, 客户联系人 text, 客户电话 text, 客户手机 text, 客户传真 text, 客户email text, 客户http text, 客户邮编 text, 客户地址 text, 客户开户行1 text, 客户开户行2 text, 客户开户行3 text, 客户开户行4 text, 客户帐号1 text, 客户帐号2 text, 客户帐号3 text, 客户帐号4 text, 客户税号 text, 货款结算方式 text, 发货方式 text, 经营范围 text, 信用等级 text, 总金额 money, 总收款 money, 总预收 money, 总去零 money, 欠款期限 integer, 欠款上限 money)",
            "create table 客户定价方式 (客户编号 text, 单价取值 text, 优先记忆 integer)",
            "create table 供应商信息 (供应商编号 text, 供应商 text, 类别 text, 供应商联系人 text, 供应商电话 text, 供应商手机 text, 供应商传真 text, 供应商email text, 供应商http text, 供应商邮编 text, 供应商地址 text, 供应商开户行1 text, 供应商开户行2 text, 供应商开户行3 text, 供应商开户行4 text, 供应商帐号1 text, 供应商帐号2 text, 供应商帐号3 text, 供应商帐号4 text, 供应商税号 text, 货款结算方式 text, 发货方式 text, 经营范围 text, 信用等级 text, 总金额 money, 总付款 money, 总预付 money, 总去零 money, 付款期限 integer)",
            "create table 会员信息 (会员卡号 text, 姓名 text, 折扣 money, 证件号 text, 出生日期 datetime, 联系电话 text, 手机 text, 联系地址 text, 会员类别 text, 卡密码 text, 停用 integer, 不享受优惠 integer, 卡内余额 money, 允许透支消费 integer, 透支金额 money, 备注 text, 建卡日期 datetime, 消费次数 integer, 最新消费日期 datetime, 消费累计金额 money, 最高消费金额 money, 返点商品返点累计金额 money, 返点商品消费累计金额 money, 积分点数 money, 已用积分点数 money, 设有消费次数 integer, 允许消费次数 integer, 设有消费时间 integer, 起始消费时间 datetime, 终止消费时间 datetime)",
            "create table 会员类别 (类别名称 text, 折扣 money)",
            "insert into 类别 (id,项目,类别,类别编号,类别层次) values (1,'商品','上衣','01',1)",
            "insert into 单位信息 values ('件')", "insert into 产地信息 values ('广州')",
            "insert into 货架号信息 values ('A1')", "insert into 备注信息 values ('加急')",
            "insert into 银行帐户 values ('现金',100)", "insert into 银行帐户 values ('工行',2500.5)",
            "insert into 仓库信息 values (1,'老仓')",
            "insert into 商品信息 (商品编号,商品名称,条形码,类别,停用,返点商品,加权平均价,最后进货价) values ('K100','旧衬衫','690001','01',0,0,40,42)",
            "insert into 商品数量 (商品编号,单位1,零售价1,批发价3,商品批发价,进货价1,零售折扣,批发价2,返点率,积分,最低库存1,最高库存1) values ('K100','件',99,90,70,42,1,1,0,0,0,0)",
            "insert into fz仓库 values ('K100','老仓','红色','XL',7)",
            "insert into 客户信息 (客户编号,客户,总金额,总收款,总预收,总去零,欠款期限,欠款上限) values ('C01','老客户',500,120,0,0,30,0)",
            "insert into 供应商信息 (供应商编号,供应商,总金额,总付款,总预付,总去零,付款期限) values ('G01','老厂家',800,300,0,0,0)",
            "insert into 会员信息 (会员卡号,姓名,折扣,出生日期,停用,不享受优惠,卡内余额,允许透支消费,透支金额,建卡日期,消费次数,最新消费日期,积分点数,已用积分点数,设有消费次数,允许消费次数,设有消费时间,起始消费时间,终止消费时间) values ('V001','老会员',0.9,###1990-05-06###,0,0,66,0,0,###2010-01-01###,0,###2012-01-01###,150,50,0,0,0,###2010-01-01###,###2030-01-01###)",
            "insert into 会员类别 values ('金卡',0.85)"}
            ' The seeded values set the expected results of the import test. Goods K100 in 红色 size
            ' XL becomes code K100红色XL with 7 in stock. The customer's 500 total less 120 received
            ' gives 380. The member's 150 points less 50 used gives 100. Bank account 工行 2500.5
            ' becomes the amount of payment method 工行.
            O.RunSql(S)
        Next
        O.Close()
    End Sub

    <Test> Public Sub Import_Old_Version_Data_Then_Quick_Setup()
        ' The old database must be named wjjxc.mdb in the database folder, because the child job
        ' sets its import path to that file.
        Make_Old_Db(Path.Combine(Fz.DbDir, "wjjxc.mdb"))
        Assert.That(Run_Child("Import_Old_Version_Data"), [Is].Empty)
        Open_Dir(Fz.DbDir)
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='K100红色XL' and 零售价=99 and 商品名称='旧衬衫'"), [Is].EqualTo(1))
        Assert.That(Fz.Q("select sum(数量) from wj仓库 where 仓库='老仓'"), [Is].EqualTo(7D))
        Assert.That(Fz.Q("select 总金额 from 客户信息 where 客户编号='C01'"), [Is].EqualTo(380D))
        Assert.That(Fz.Q("select 卡内余额 from 会员信息 where 会员卡号='V001'"), [Is].EqualTo(66D))
        Assert.That(Fz.Q("select 积分点数 from 会员信息 where 会员卡号='V001'"), [Is].EqualTo(100D))
        Assert.That(Fz.Q("select 金额 from 结算方式 where 名称='工行'"), [Is].EqualTo(2500.5D))
        Assert.That(N("select count(*) from 类别 where 项目='商品单位' and 类别='件'"), [Is].EqualTo(1))
        Assert.That(N("select count(*) from 会员类别 where 类别名称='金卡'"), [Is].EqualTo(1))
        ' FrmFirstRun, the last step: the till's store and warehouses as set there
        Assert.That(CStr(Fz.Q("select 零售仓库 from 默认机器信息 where 机器编号='01'")), [Is].EqualTo("老仓"))
        ' The import ends by showing FrmFirstRun, which the child saves. So 老仓 becomes till 01's
        ' retail warehouse and is linked to the current store.
        Assert.That(CStr(Fz.Q("select 门店名称 from 仓库信息 where 名称='老仓'")), [Is].EqualTo(OC_Curr_StoreName))
    End Sub

    <Test> Public Sub Sql_Server_Syntax_Upgrade_Dialect_And_Backup()
        Dim SqlDir = Path.Combine(Fz.DbDir, "sql")
        Directory.CreateDirectory(SqlDir)
        Environment.SetEnvironmentVariable("FZSALE_SQLDIR", SqlDir)
        File.Copy(Path.Combine(Fz.ExeDir, "fzdb.mdb"), Path.Combine(SqlDir, "fzsql.db"))
        Try
            ' This test runs in process: the connection globals are set directly and DbMain_open
            ' opens the SQL Server connection without a child or a restart.
            LOC_Str_DbType = "sqlserveroledb" : LOC_Str_SQLServerName = "." : LOC_Str_SQLDBname = "fzsql" : LOC_Str_SQLUsername = "sa"
            DbMain_open()
            ' The same upgrade jobs as the Access test are undone, then DbUpdate_Main is run with
            ' the SQL Server type. It must rebuild them without raising any message.
            CNmain.DB_Table_del("spyscmzjm")
            CNmain.DB_field_del("员工信息", "门店仓库权限")
            CNmain.DB_field_del("赠券活动", "折扣商品不能赠送")
            DbUpdate_Main(LOC_Str_DbType)
            Assert.That(Fz.Msgs, [Is].Empty)
            Assert.That(CBool(CNmain.DB_Table_Check_exist("spyscmzjm")), [Is].True)
            Assert.That(CStr(Fz.Q("select 门店仓库权限 from 员工信息 where 工号='001'")), [Is].EqualTo(":所有仓库::所有门店:"))
            ' On this connection, the Access-style syntax of the program still has to work: true
            ' literals, ### dates compared with a time part, and delete *.
            CNmain.RunSql("insert into 赠券活动 (活动门店名称,折扣商品不能赠送) values ('Q',true)")
            Assert.That(Fz.Q("select 折扣商品不能赠送 from 赠券活动 where 活动门店名称='Q'"), [Is].True)
            CNmain.RunSql("insert into 出入金记录 (金额,日期) values (3.5,###2024-03-05 08:00:00###)")
            Assert.That(Fz.Q("select 日期 from 出入金记录 where 日期>###2024-03-05###"), [Is].EqualTo(#3/5/2024 8:00:00 AM#))
            ' A backup of the SQL Server database is written as fzsql_bak.bak in the given folder
            ' and opened as an Access file. It must hold the row just inserted.
            Assert.That(Mdb_Bak.mdb_bak.Bak_Db(Path.Combine(Fz.DbDir, "bak")), [Is].True)
            Dim B As New MyDB
            B.OpenDb("access", Path.Combine(Fz.DbDir, "bak", "fzsql_bak.bak"), "admin", "", "")
            Assert.That(B.GetOneData("select 金额 from 出入金记录"), [Is].EqualTo(3.5D))
            B.Close()
            CNmain.RunSql("delete * from 出入金记录")
            Assert.That(N("select count(*) from 出入金记录"), [Is].EqualTo(0))
        Finally
            Environment.SetEnvironmentVariable("FZSALE_SQLDIR", Nothing)
        End Try
    End Sub

    <Test> Public Sub Move_Back_From_Wrong_File_Rolls_Back_All()
        Dim Fn = Path.Combine(Fz.DbDir, "bad.mdb")
        ' A copy of the empty template gets one retail document but loses 进货明细表. Moving it back
        ' therefore fails partway through.
        File.Copy(Path.Combine(Fz.ExeDir, "fzdb_emp.mdb"), Fn)
        Dim O As New MyDB
        O.OpenDb("access", Fn, "admin", "", "")
        O.RunSql("insert into 零售总表 (单据编号,日期) values ('LS-X',###2024-03-05###)")
        O.DB_Table_del("进货明细表")
        O.Close()
        Answer_Login_And_File(Fn)
        ' 移回单据 must return False and leave 零售总表 empty: the row already copied is undone with the
        ' rest. Exactly one message must report the failure.
        Assert.That(移回单据(), [Is].False)
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0))
        Assert.That(Fz.Msgs.Count, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Tools_Refuse_Without_Choice_Or_With_Data()
        Dim Mv As New frmMoveORDel_DJ
        Mv.Show()
        ' All eleven document checkboxes are cleared. Move and delete must each refuse with the
        ' same message and do nothing.
        For Each C In {Mv.chklsd, Mv.chkcrj, Mv.chkqtsr, Mv.chkfyzc, Mv.chkkcpd, Mv.chkkczc, Mv.chkkcbs, Mv.chkkcby, Mv.chkpfd, Mv.chkdb, Mv.chkjhd}
            C.Checked = False
        Next
        Mv.btnmove.PerformClick() : Mv.btndel.PerformClick()
        Assert.That(Fz.Msgs, [Is].EqualTo({"请选择项目！", "请选择项目！"}))
        ' the import refuses a database that has goods, and leaves it as it is
        CNmain.RunSql("insert into 新商品信息 (商品编号) values ('SP1')")
        CNmain.RunSql("insert into 客户信息 (客户编号) values ('C1')")
        Dim Im As New FrmSet_In_old_mdb
        Im.Show() : Fz.Pump(50)
        Im.btnStartIn.PerformClick()
        Assert.That(Fz.Msgs.Last, Does.StartWith("当前数据库里已经有数据了"))
        Assert.That(N("select count(*) from 客户信息"), [Is].EqualTo(1))
    End Sub

    ' ---------------------------------------------------------------- rules through MyDB/CNmain

    <Test> Public Sub Date_Marker_Money_And_Dates_Read_Back_Typed()
        ' The text value also contains ###, next to a date literal wrapped in ###, in the same
        ' statement.
        CNmain.RunSql("insert into 出入金记录 (金额,日期,备注) values (12.34,###2024-02-29 13:45:10###,'a###b')")
        Dim Rd As IDataReader = Nothing
        ' The between range ends at the next day's midnight, so the row written at 13:45:10 is
        ' found. The reader must return money as Decimal and the date with its time.
        CNmain.RunSql("select 金额,日期,备注 from 出入金记录 where 日期 between ###2024-02-29### and ###2024-03-01###", Rd)
        Assert.That(Rd.Read, [Is].True)
        Assert.That(Rd("金额"), [Is].TypeOf(Of Decimal).And.EqualTo(12.34D))
        Assert.That(Rd("日期"), [Is].TypeOf(Of Date).And.EqualTo(#2/29/2024 1:45:10 PM#))
        Rd.Close()
        ' sums of money stay exact decimals
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (0.1,###2024-02-29###)")
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (0.2,###2024-02-29###)")
        ' 0.1 plus 0.2 must sum to exactly 0.3 as a Decimal, with no binary rounding.
        Assert.That(Fz.Q("select sum(金额) from 出入金记录 where 金额<1"), [Is].EqualTo(0.3D))
    End Sub

    <Test> Public Sub Select_Top_Delete_Star_And_Booleans()
        For I = 1 To 5
            CNmain.RunSql("insert into 出入金记录 (金额,日期) values (" & I & ",###2024-01-0" & I & "###)")
        Next
        Dim Ds As DataSet = Nothing
        ' With amounts 1 to 5, top 2 by descending amount gives 5 and 4. Deleting amounts above 3
        ' reports 2 affected rows and leaves 3.
        CNmain.RunSql("select top 2 金额 from 出入金记录 order by 金额 desc", Ds)
        Assert.That(Ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))), [Is].EqualTo({5D, 4D}))
        Dim Rows As Integer
        CNmain.RunSql("delete * from 出入金记录 where 金额>3", Rows)
        Assert.That(Rows, [Is].EqualTo(2))
        Assert.That(N("select count(*) from 出入金记录"), [Is].EqualTo(3))

        ' Booleans are written and compared as true and false. The last query shows that text
        ' compares without regard to case: 'q1' finds Q1.
        CNmain.RunSql("insert into 赠券活动 (活动门店名称,折扣商品不能赠送) values ('Q1',true)")
        CNmain.RunSql("insert into 赠券活动 (活动门店名称,折扣商品不能赠送) values ('Q2',false)")
        Assert.That(Fz.Q("select 折扣商品不能赠送 from 赠券活动 where 活动门店名称='Q1'"), [Is].True)
        Assert.That(CStr(Fz.Q("select 活动门店名称 from 赠券活动 where 折扣商品不能赠送=false")), [Is].EqualTo("Q2"))
        Assert.That(CStr(Fz.Q("select 活动门店名称 from 赠券活动 where 活动门店名称='q1'")), [Is].EqualTo("Q1"), "text compares without case")
    End Sub

    <Test> Public Sub DataSet_Holds_Long_Text()
        ' Eighty segments of the form :权限i: give 9×5 + 71×6 = 471 characters. A DataSet must
        ' return the whole text, not a shortened one.
        Dim Qx = String.Join("", Enumerable.Range(1, 80).Select(Function(i) ":权限" & i & ":"))
        CNmain.RunSql("update 员工用户组 set 权限='" & Qx & "'")
        Dim Ds As DataSet = Nothing
        CNmain.RunSql("select 权限 from 员工用户组", Ds)
        Assert.That(CStr(Ds.Tables(0).Rows(0)(0)), [Is].EqualTo(Qx))
    End Sub

    <Test> Public Sub Transaction_Rollback_And_Commit()
        ' Rollback with no transaction open must not fail, and Rollback after Commit must not undo
        ' the committed row.
        CNmain.Rollback() ' none open: harmless
        CNmain.BeginTransaction()
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (1,###2024-01-01###)")
        Assert.That(N("select count(*) from 出入金记录"), [Is].EqualTo(1), "reads inside see the open transaction")
        CNmain.Rollback()
        Assert.That(N("select count(*) from 出入金记录"), [Is].EqualTo(0))
        CNmain.BeginTransaction()
        CNmain.RunSql("insert into 出入金记录 (金额,日期) values (2,###2024-01-01###)")
        CNmain.Commit()
        CNmain.Rollback()
        Assert.That(N("select count(*) from 出入金记录"), [Is].EqualTo(1))
    End Sub
End Class

''' <summary>The clicks of the jobs that end the program with End, run by DbTests.Run_Child in a child process.</summary>
<TestFixture, Explicit, Apartment(Threading.ApartmentState.STA)>
Public Class DbEndChild
    ''' <summary>
    ''' Forms already handed to an [On] action. The dialog hook may see the same form more than
    ''' once, and this set makes the action run only on the first sighting.
    ''' </summary>
    Private Done As New HashSet(Of Form)

    <SetUp> Public Sub SetUp()
        ' The env variable is set only by DbTests.Run_Child. A direct run of these tests is
        ' ignored, as well as being marked Explicit.
        If Environment.GetEnvironmentVariable("FZT_CHILD_DIR") Is Nothing Then Assert.Ignore("run by DbTests")
        Fz.Start()
        DbTests.Open_Dir(Environment.GetEnvironmentVariable("FZT_CHILD_DIR"))
    End Sub

    ''' <summary>Runs A once on the first modal form of type T.</summary>
    Private Sub [On](Of T As Form)(ByVal A As Action(Of T))
        ' The earlier hook is kept and called for forms of other types. Several [On] calls
        ' therefore stack, each answering its own form type.
        Dim Prev = Fz.OnDialog
        Fz.OnDialog = Sub(F As Form)
                          If TypeOf F Is T Then
                              ' posted, so the timer that found F goes on running while A waits in a dialog
                              If Done.Add(F) Then F.BeginInvoke(Sub() A(CType(F, T)))
                          ElseIf Prev IsNot Nothing Then
                              Prev(F)
                          End If
                      End Sub
    End Sub

    <Test> Public Sub Clear_All_Data()
        Dim M = FzMain.Main()
        ' Clearing all data asks for a login, answered as 001 with no password. The queued Yes
        ' answers its confirmation.
        [On](Of frmenter)(Sub(E)
                              E.Cmbgh.Text = "001" : E.TxtPass.Text = "" : E.Btnenter.PerformClick()
                          End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.清空所有数据ToolStripMenuItem.PerformClick()
        Fz.Pump(500)
        ' This is reached only if the job returned without End. The child's summary then makes
        ' Run_Child report failure, along with the messages shown.
        Assert.Fail("did not end: " & String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub To_Sql()
        Dim M = FzMain.Main()
        ' The SQL Server form's handler is registered first, and the company form's handler wraps
        ' it. When the company form clicks btnset_sql, the SQL Server form that opens is answered
        ' by the earlier handler. The save then switches the database type and ends the program.
        [On](Of frmSet_db_select_SQL)(Sub(S)
                                          S.TxtSQLServerName.Text = "127.0.0.1" : S.TxtSQLDBname.Text = "fzsql"
                                          S.TxtSQLUsername.Text = "sa" : S.TxtSQLPassword.Text = ""
                                          S.btnsave.PerformClick()
                                      End Sub)
        [On](Of FrmSet_gsxx)(Sub(G)
                                 G.optdbtype_SQL.Checked = True
                                 G.btnset_sql.PerformClick()
                                 G.Btnsave.PerformClick()
                             End Sub)
        M.公司信息ToolStripMenuItem.PerformClick()
        Fz.Pump(500)
        Assert.Fail("did not end: " & String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub To_Access()
        Dim M = FzMain.Main()
        [On](Of frmset_db_select_Mdb)(Sub(S)
                                          ' The Access path is set to the database folder the
                                          ' parent passed in, so switching back opens the same
                                          ' files the parent reopens afterwards.
                                          S.TxtDbPath.Text = Environment.GetEnvironmentVariable("FZT_CHILD_DIR")
                                          S.btnsave.PerformClick()
                                      End Sub)
        [On](Of FrmSet_gsxx)(Sub(G)
                                 G.optdbtype_MDB.Checked = True
                                 G.btnset_mdb.PerformClick()
                                 G.Btnsave.PerformClick()
                             End Sub)
        M.公司信息ToolStripMenuItem.PerformClick()
        Fz.Pump(500)
        Assert.Fail("did not end: " & String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Import_Old_Version_Data()
        Dim F As New FrmSet_In_old_mdb
        F.Show() : Fz.Pump(50)
        F.TxtDbPath.Text = Path.Combine(Environment.GetEnvironmentVariable("FZT_CHILD_DIR"), "wjjxc.mdb")
        ' Stock, customer, supplier, and member points and balance are all chosen for import,
        ' matching what the parent test checks.
        F.chkKcsl.Checked = True : F.chkkhje.Checked = True : F.chkgysje.Checked = True : F.chkhyjfje.Checked = True
        ' The import shows FrmFirstRun as its last step. It is saved as it stands before the
        ' program ends.
        [On](Of FrmFirstRun)(Sub(R)
                                 R.btnsave.PerformClick()
                             End Sub)
        ' The queued Yes answers the import's confirmation prompt.
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btnStartIn.PerformClick()
        Fz.Pump(500)
        Assert.Fail("did not end: " & String.Join("|", Fz.Msgs))
    End Sub
End Class
