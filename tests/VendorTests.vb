Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' The vendor's cloud calls of Class_ocean against stubs/VendorServer on loopback. The built-in host
''' names resolve to this machine through the hosts file (.ci/run); the test points the built-in http
''' address at the stand-in's port, as the address setting would. The exit's built-in https addresses
''' stay as they are and reach the stand-in on port 443, whose certificate stubs/VendorServer/tls_setup.sh
''' (run by .ci/run, as root) makes and has Mono trust.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class VendorTests
    Private Srv As Process
    Private Dir As String

    <SetUp> Public Sub SetUp()
        Fz.Start()
        Dir = Path.Combine(Fz.DbDir, "vendor")
        Directory.CreateDirectory(Dir)
        Srv = Fz.Start_Vendor(Dir, "")
        Dim Port = Srv.StandardOutput.ReadLine().Split(" "c)(1)
        Mdl_全局常量.OCEAN_http_url &= ":" & Port
    End Sub

    <TearDown> Public Sub TearDown()
        If Not Srv.HasExited Then Srv.Kill()
        Srv.WaitForExit() : Srv.Dispose()
        Fz.Stop()
    End Sub

    ''' <summary>Lines the server received for a page: method, path, decoded fields.</summary>
    Private Function Got(ByVal Page As String) As String()
        Dim F = Path.Combine(Dir, "log.txt")
        If Not File.Exists(F) Then Return {}
        Return File.ReadAllLines(F).Where(Function(x) x.Split(vbTab(0))(1).EndsWith(Page)).ToArray
    End Function

    <Test> Public Sub Exit_Uploads_And_Downloads()
        ' the built-in https addresses, unchanged: the stand-in answers them on 443 too
        Assert.That({ASHX.mdl_ashx.LOA_Str_splib, ASHX.mdl_ashx.LOA_Str_userlist},
                    [Is].EqualTo({"https://www.salehost.example/xcx/splib.ashx", "https://www.salehost.example/xcx/userlist.ashx"}))
        Srv.Kill() : Srv.WaitForExit() : Srv.Dispose()
        Srv = Fz.Start_Vendor(Dir, "0 --https 443")
        Assert.That(Srv.StandardOutput.ReadLine(), Does.StartWith("port "), "stand-in on 443 (its certificate: stubs/VendorServer/tls_setup.sh)")
        CNmain.RunSql("insert into [新商品信息] ([商品编号],[商品名称]) values ('K1','衬衫')")
        Dim Btn As String = "cancel"
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D) If Btn = "cancel" Then D.btncancel.PerformClick() Else D.btnexit.PerformClick())
        Dim M = FzMain.Main()
        ' cancel: back to the program, nothing sent
        M.退出系统ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Assert.That(Got("splib.ashx").Length + Got("userlist.ashx").Length, [Is].EqualTo(0))
        ' exit without backup: the shop's data goes up, the user list comes down
        Btn = "exit"
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D) D.btnexit.PerformClick())
        M.退出系统ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Dim Up = Got("splib.ashx")
        Assert.That(Up.Length, [Is].EqualTo(1), "the upload to https://www.salehost.example on 443")
        Assert.That(Up(0), Does.StartWith("POST" & vbTab))
        Assert.That(Up(0), Does.Contain("softid=" & Class_ocean.SOFTID).And.Contain("spnum=1").And.Contain("jqbh=" & OC_Curr_jqbh) _
                    .And.Contain("storename=" & OC_Curr_StoreName).And.Contain("gsmc=" & LOC_Str_gsmc))
        Dim Down = Got("userlist.ashx")
        Assert.That(Down.Length, [Is].EqualTo(1))
        Assert.That(Down(0), Does.StartWith("GET" & vbTab).And.Contain("softid=" & Class_ocean.SOFTID))
    End Sub

    <Test> Public Sub Start_Reads_Payment_Parameters_From_Vendor()
        File.WriteAllText(Path.Combine(Dir, "pay_para.ashx.zfb.txt"), "appId=ZFBAPP1" & vbLf & "pid=ZFBPID1" & vbLf)
        File.WriteAllText(Path.Combine(Dir, "pay_para.ashx.wx.txt"), "APPID=WXAPP1" & vbLf & "MCHID=WXMCH1" & vbLf & "KEY=WXKEY1" & vbLf)
        CNmain.RunSql("insert into [新系统设置] ([参数名],[值]) values ('ZFBZH','shop@zfb')")
        CNmain.RunSql("insert into [新系统设置] ([参数名],[值]) values ('WXSUBMCHID','1900001')")
        Read_sysinfo()
        Dim Pay = Got("pay_para.ashx")
        Assert.That(Pay.Length, [Is].EqualTo(2))
        Assert.That(Pay(0), Does.Contain("type=zfb").And.Contain("id=shop@zfb"))
        Assert.That(Pay(1), Does.Contain("type=wx").And.Contain("id=1900001"))
        Assert.That({ZFB_config.Config.appId, ZFB_config.Config.pid, WxPayAPI.WxPayConfig.APPID, WxPayAPI.WxPayConfig.MCHID, WxPayAPI.WxPayConfig.KEY},
                    [Is].EqualTo({"ZFBAPP1", "ZFBPID1", "WXAPP1", "WXMCH1", "WXKEY1"}))
    End Sub

    <Test> Public Sub Update_Check_Follows_Vendor_Answer()
        Dim Mode As String = Nothing
        ' allowed
        Assert.That(Class_ocean.Get_ocean_ftp_sql_http_info("softup", Mode), [Is].True)
        Assert.That(Mode, [Is].EqualTo("noproc"))
        Assert.That(Got("ocean.ashx")(0), Does.Contain("event=softup").And.Contain("softid=" & Class_ocean.SOFTID))
        ' refused: the vendor's message is shown and the update button stops
        File.WriteAllText(Path.Combine(Dir, "ocean.ashx.txt"), "allow=0" & vbLf & "mode=breakfunction" & vbLf & "msg=暂停升级" & vbLf)
        Dim F = FzMain.Click_Open(Of FrmSet_SoftUpdate)(FzMain.Main().检查更新ToolStripMenuItem)
        F.btnok.PerformClick() : Fz.Pump(300)
        Assert.That(Fz.Msgs, Does.Contain("暂停升级"))
        Assert.That(F.lbnewversion.Text, [Is].EqualTo("待检测。。。"))
        ' vendor host unreachable: allowed
        Srv.Kill() : Srv.WaitForExit()
        Assert.That(Class_ocean.Get_ocean_ftp_sql_http_info("softup", Mode), [Is].True)
        Assert.That(Mode, [Is].EqualTo("noproc"))
    End Sub

    <Test> Public Sub Update_Package_Saved_In_Update_Folder()
        ' the package name in the version file with a folder part: the package still goes into update\
        Dim Old_Start = OCEAN_ftp_startpath
        Dim Root = Path.Combine(Dir, "ftp")
        Directory.CreateDirectory(Path.Combine(Root, "httpdocs", "progam"))
        File.WriteAllText(Path.Combine(Root, "httpdocs", "fzsale_setup.exe"), "PACKAGE")
        Dim Script = Path.GetFullPath(Path.Combine(Fz.ExeDir, "..", "..", "..", "..", "stubs", "VendorServer", "update_ftp.py"))
        Dim Ftp = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("""{0}"" ""{1}"" ""{2}"" ""{3}"" 0", Script, Root, OCEAN_ftp_userid, OCEAN_ftp_ftppw)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            OCEAN_ftp_ftppath = "ftp://127.0.0.1:" & Ftp.StandardOutput.ReadLine().Split(" "c)(1) & "/httpdocs/progam/"
            OCEAN_ftp_startpath = Dir : Class_ocean.Ftp_re_set()
            Directory.CreateDirectory(OCEAN_ftp_updatepath)
            File.WriteAllText(OCEAN_ftp_LocalVerInfoFileName, "新版本=9.9.9.9" & vbCrLf & "升级包=../fzsale_setup.exe" & vbCrLf)
            Dim F = FzMain.Click_Open(Of FrmSet_SoftUpdate)(FzMain.Main().检查更新ToolStripMenuItem)
            Assert.That(F.updateXMl(OCEAN_ftp_LocalVerInfoFileName), [Is].True)
            Assert.That(File.Exists(Path.Combine(Dir, "update", "fzsale_setup.exe")), [Is].True)
            Assert.That(File.Exists(Path.Combine(Dir, "fzsale_setup.exe")), [Is].False)
        Finally
            Ftp.Kill() : Ftp.WaitForExit() : Ftp.Dispose()
            OCEAN_ftp_startpath = Old_Start : Class_ocean.Ftp_re_set()
        End Try
    End Sub
End Class
