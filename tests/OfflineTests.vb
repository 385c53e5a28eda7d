Imports System.IO
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.OffLineSale

''' <summary>
''' Upload of offline bills, and upload then download. The main database is SQL Server (the stand-in's
''' catalog fzsql in FZSALE_SQLDIR); the local offline database is fzdb.mdb in the program folder, which
''' under NUnit is the runner's folder (Application.StartupPath), so the test puts it there and removes it.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class OfflineTests
    ''' <summary>
    ''' Separate connection to the server catalog fzsql, opened at the end of SetUp and closed in
    ''' TearDown. S reads through it to check what reached the server.
    ''' </summary>
    Private Srv As MyDB
    ''' <summary>
    ''' Overwritten in SetUp and deleted in TearDown, so no run starts from another run's local
    ''' bills.
    ''' </summary>
    Private LocalFn As String = Path.Combine(Application.StartupPath, "fzdb.mdb")

    <SetUp> Public Sub SetUp()
        Fz.Start()
        ' 期初建帐 is set to 0 so that selling is allowed. Product A1, priced 100 with stock 10 in 总仓,
        ' is written before the file is copied, so the server and local copies both start with it.
        CNmain.RunSql("update 新系统设置 set 值='0' where 参数名='期初建帐'")
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,成本单价,单位,使用) values ('A1','品A1','均色','均码','均色','均码',100,100,1,0,'件',1)")
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','A1','均色','均码',10)")
        Dim SqlDir = Path.Combine(Fz.DbDir, "sql")
        Directory.CreateDirectory(SqlDir)
        Environment.SetEnvironmentVariable("FZSALE_SQLDIR", SqlDir)
        ' CNmain is closed before the database file is copied, so no connection holds the file
        ' open while it is copied.
        CNmain.Close()
        File.Copy(Path.Combine(Fz.DbDir, "fzdb.mdb"), Path.Combine(SqlDir, "fzsql.db"))
        ' One prepared file becomes both the server catalog fzsql.db in the SQL folder and the
        ' local fzdb.mdb. True overwrites a local copy left behind.
        File.Copy(Path.Combine(Fz.DbDir, "fzdb.mdb"), LocalFn, True)
        ' Each entry is split at '=' into name and value. Together they point the program at the
        ' server catalog and turn offline selling on and forced.
        For Each P In {"DbType=sqlserveroledb", "SQLServerName=.", "SQLDBname=fzsql", "SQLUsername=sa", "SQLPassword=", "启用断网销售=1", "强制进行断网销售=1"}
            WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para(P.Split("="c)(0), P.Split("="c)(1))
        Next
        ' as the program's start does
        read_gsxx() : LOA_Int_qcjz_flag = 0
        ' The offline info is set before DbMain_open runs. The assertion then checks that CNmain's
        ' connection string points into Application.StartupPath, where the local file lies.
        If Mdl_断网销售.CHeck_Use_OfflineSale_Flag() Then Mdl_断网销售.Set_OffLine_Info(True)
        DbMain_open() : Read_sysinfo() : System_Init_Val() : Read_Jqbh_Default_Info()
        Assert.That(CNmain.ConnString, Does.Contain(Application.StartupPath))
        Srv = New MyDB
        Srv.OpenDb("sqlserveroledb", "fzsql", "sa", "", ".")
    End Sub

    <TearDown> Public Sub TearDown()
        Fz.Stop()
        If Srv IsNot Nothing Then Srv.Close()
        ' Offline mode is switched off and the SQL folder variable cleared, so later fixtures
        ' start without them. The local file is deleted last.
        Mdl_断网销售.Set_OffLine_Info(False)
        Environment.SetEnvironmentVariable("FZSALE_SQLDIR", Nothing)
        File.Delete(LocalFn)
    End Sub

    Private Function S(ByVal Sql As String) As Decimal
        Dim R = Srv.GetOneData(Sql)
        ' A missing row or a NULL, as sum() over no rows gives, reads as 0, so an empty server
        ' table compares equal to 0.
        Return If(R Is Nothing OrElse IsDBNull(R), 0D, CDec(R))
    End Function

    ''' <summary>The till from the main window: sells A1 once for cash (100).</summary>
    Private Function Sell() As frmqt
        Dim F = FzMain.Click_Open(Of frmqt)(FzMain.Main().前台零售ToolStripMenuItem1)
        FzMain.Ring(F, "A1")
        ' Seen makes each dialog instance handled only once, however often the hook sees it.
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Not Seen.Add(D) Then Exit Sub
                          ' BeginInvoke queues the clicks on the dialog's message loop, so they
                          ' run once the dialog is showing rather than inside the hook.
                          D.BeginInvoke(New MethodInvoker(Sub()
                                                              If TypeOf D Is frmqt_jywc Then
                                                                  Dim J = CType(D, frmqt_jywc)
                                                                  ' Paying exactly 100 in cash, A1's price, and then
                                                                  ' closing the change dialog completes the sale.
                                                                  J.cmbjsfs1.SelectedItem = "现金" : J.txtje1.Text = "100"
                                                                  J.btnok.PerformClick()
                                                              ElseIf TypeOf D Is frmqt_zl Then
                                                                  D.Close()
                                                              End If
                                                          End Sub))
                      End Sub
        ' Control.OnClick is protected, so it is looked up by reflection and invoked on the
        ' button. This raises the button's Click event directly, without PerformClick's
        ' requirement that the button be selectable.
        F.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.BtnJs_Cash, {EventArgs.Empty})
        Fz.Pump(100)
        ' The hook is cleared so later dialogs in the test are not answered by it.
        Fz.OnDialog = Nothing
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(1), "sold offline: " & String.Join("|", Fz.Msgs))
        Return F
    End Function

    <Test> Public Sub Upload_Still_Runs_After_A_Cancelled_Checkout()
        Dim F = Sell()
        FzMain.Ring(F, "A1")
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Not Seen.Add(D) Then Exit Sub
                          If TypeOf D Is frmqt_jywc Then D.BeginInvoke(New MethodInvoker(Sub() CType(D, frmqt_jywc).btncancel.PerformClick()))
                      End Sub
        ' This time the checkout is cancelled, which must leave the rung item in the grid. Only
        ' the first, completed bill is then left for upload, hence exactly 1 on the server.
        F.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.BtnJs_Cash, {EventArgs.Empty})
        Fz.Pump(100)
        Fz.OnDialog = Nothing
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1), "checkout cancelled")
        F.MnuOfflineSale_Upload.PerformClick() : Fz.Pump(100)
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Offline_Sale_Uploaded_From_Till_Menu()
        Dim F = Sell()
        F.MnuOfflineSale_Upload.PerformClick() : Fz.Pump(100)
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(S("select sum(金额) from 零售明细表 where 商品编号='A1'"), [Is].EqualTo(100))
        ' Server stock drops from 10 to 9, and its movement table records −1 for the one item
        ' sold.
        Assert.That(S("select 数量 from spyscmb where 商品编号='A1'"), [Is].EqualTo(9))
        Assert.That(S("select sum(数量) from 库存动态表 where 商品编号='A1'"), [Is].EqualTo(-1))
        Assert.That(S("select sum(金额) from 出入金记录"), [Is].EqualTo(100))
        Assert.That(S("select 总销售数量 from 新商品信息 where 商品编号='A1'"), [Is].EqualTo(1))
        ' After the upload, the same four tables must be empty where N reads them, and A1's 总销售数量
        ' there must be back to 0.
        For Each T In {"零售总表", "零售明细表", "库存动态表", "出入金记录"}
            Assert.That(N("select count(*) from " & T), [Is].EqualTo(0), T & String.Join("|", Fz.Msgs))
        Next
        Assert.That(N("select 总销售数量 from 新商品信息 where 商品编号='A1'"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Master_Data_Downloaded_After_Upload()
        ' Product B2 and member H9 exist only on the server before the download.
        Srv.RunSql("insert into 新商品信息 (商品编号,商品名称,零售价,使用) values ('B2','新品B2',50,1)")
        Srv.RunSql("insert into 会员信息 (会员卡号,姓名) values ('H9','张三')")
        Dim F = Sell()
        ' The download menu also sends the pending bill, as the server's bill count of 1 shows,
        ' before B2 and H9 come down.
        F.MnuOfflineSale_Down.PerformClick() : Fz.Pump(100)
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(CStr(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='B2'")), [Is].EqualTo("新品B2"))
        Assert.That(CStr(Fz.Q("select 姓名 from 会员信息 where 会员卡号='H9'")), [Is].EqualTo("张三"))
        ' Where N reads: stock follows the server's 9, no bills remain, 下载状态 is 1, and the 零售单
        ' counter reads 2 after the one sale. Cash there is 0, while the server shows the 100.
        Assert.That(N("select 数量 from spyscmb where 商品编号='A1'"), [Is].EqualTo(9))
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0))
        Assert.That(N("select 下载状态 from 断网下载状态"), [Is].EqualTo(1))
        Assert.That(N("select 当前流水号 from 单据编号定义 where 单据类型='零售单'"), [Is].EqualTo(2))
        Assert.That(N("select 金额 from 结算方式 where 名称='现金'"), [Is].EqualTo(0))
        Assert.That(S("select 金额 from 结算方式 where 名称='现金'"), [Is].EqualTo(100))
    End Sub

    ''' <summary>The colour/size barcodes that 商品档案 writes (spyscmzjm) come down too, so the offline till finds a barcode the main till finds.</summary>
    <Test> Public Sub Barcodes_Downloaded_For_The_Offline_Till()
        ' The barcode exists only on the server until the download.
        Srv.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('69A1','A1','均色','均码')")
        Dim F = Sell()
        F.MnuOfflineSale_Down.PerformClick() : Fz.Pump(100)
        Fz.OnDialog = Sub(D) D.Close() ' 查不到该商品
        FzMain.Ring(F, "69A1")
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(F.DGV.Rows(0).Cells("商品编号").Value, [Is].EqualTo("A1"))
    End Sub

    ''' <summary>Nothing moves when the server can't be reached or already holds the bill number: all tables roll back together.</summary>
    <Test> Public Sub Upload_Refused_Keeps_Local_Bills()
        Dim F = Sell()
        ' Pointing SQLDBname at a catalog that does not exist makes the first upload fail to
        ' connect. The name is restored for the second attempt.
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("SQLDBname", "gone")
        F.MnuOfflineSale_Upload.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Msgs.Last, [Is].EqualTo("不能连接到主机，操作失败！"))
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("SQLDBname", "fzsql")
        Dim Djbh = CStr(Fz.Q("select 单据编号 from 零售总表"))
        ' A server bill carrying the offline bill's number makes the second attempt refuse it by
        ' number.
        Srv.RunSql("insert into 零售总表 (单据编号,日期) values ('" & Djbh & "','2024-03-05')")
        F.MnuOfflineSale_Upload.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Msgs, Has.Some.StartsWith("零售单号:" & Djbh & " 在服务器上已存在"))
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(1))
        ' Only the conflicting bill is on the server: no movements, cash records or sales total,
        ' stock still 10 and cash still 0. All four tables where N reads keep their row, and 总销售数量
        ' stays 1.
        Assert.That(S("select count(*) from 库存动态表") + S("select count(*) from 出入金记录") + S("select 总销售数量 from 新商品信息 where 商品编号='A1'"), [Is].EqualTo(0))
        Assert.That(S("select 数量 from spyscmb where 商品编号='A1'"), [Is].EqualTo(10))
        Assert.That(S("select 金额 from 结算方式 where 名称='现金'"), [Is].EqualTo(0))
        For Each T In {"零售总表", "零售明细表", "库存动态表", "出入金记录"}
            Assert.That(N("select count(*) from " & T), [Is].EqualTo(1), T)
        Next
        Assert.That(N("select 总销售数量 from 新商品信息 where 商品编号='A1'"), [Is].EqualTo(1))
    End Sub

    ''' <summary>Leaving the program uploads the offline bills only when 退出时自动启动上传单据操作 is set.</summary>
    <Test> Public Sub Upload_At_Exit_Only_When_Set()
        ' With the setting at 0, leaving keeps the bill off the server. Both databases are opened
        ' again before the counts are read.
        Sell()
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D) D.btnexit.PerformClick())
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("退出时自动启动上传单据操作", "0") : read_gsxx()
        FzMain.Main().退出系统ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        DbSys_open() : DbMain_open()
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(0))
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(1))
        ' With the setting at 1, leaving moves the bill: 1 on the server, 0 where N reads.
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("退出时自动启动上传单据操作", "1") : read_gsxx()
        StartHelp.OnDlg(Of frmexitsystem)(Sub(D) D.btnexit.PerformClick())
        FzMain.Main().退出系统ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        DbSys_open() : DbMain_open()
        Assert.That(S("select count(*) from 零售总表"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(N("select count(*) from 零售总表"), [Is].EqualTo(0))
    End Sub

    ''' <summary>Member points and totals of offline sales are added to the server's, and the local counters start again.</summary>
    <Test> Public Sub Upload_Adds_Member_Totals()
        Dim F = Sell()
        For Each Db In {CNmain, Srv}
            ' Both sides start with member H1 at 50 spent over 2 visits, 10 allowed visits, 5
            ' points and a highest spend of 50.
            Db.RunSql("insert into 会员信息 (会员卡号,姓名,消费累计金额,消费次数,允许消费次数,积分点数,最高消费金额,最新消费日期) values ('H1','王五',50,2,10,5,50,'2024-03-05 10:00:00')")
        Next
        ' The offline sale is assigned to H1. The local member row is set to 100 spent over 1
        ' visit as the offline totals, with a 10-point entry in the points log.
        CNmain.RunSql("update 零售总表 set 会员卡号='H1'")
        CNmain.RunSql("update 会员信息 set 消费累计金额=100,消费次数=1,最高消费金额=100,最新消费日期='2025-06-01 09:30:00'")
        CNmain.RunSql("insert into 会员积分表 (会员卡号,积分变化,日期,业务) values ('H1',10,'2025-06-01 09:30:00','零售')")
        F.MnuOfflineSale_Upload.PerformClick() : Fz.Pump(100)
        ' Totals add up: 50 + 100 = 150 spent, 2 + 1 = 3 visits, 5 + 10 = 15 points. The highest
        ' spend is the larger, 100, and the latest date comes from the local row.
        Assert.That(S("select 消费累计金额 from 会员信息"), [Is].EqualTo(150), String.Join("|", Fz.Msgs))
        Assert.That(S("select 消费次数 from 会员信息"), [Is].EqualTo(3))
        Assert.That(S("select 积分点数 from 会员信息"), [Is].EqualTo(15))
        Assert.That(S("select 最高消费金额 from 会员信息"), [Is].EqualTo(100))
        Assert.That(CDate(Srv.GetOneData("select 最新消费日期 from 会员信息")), [Is].EqualTo(#6/1/2025 9:30:00 AM#))
        Assert.That(S("select count(*) from 会员积分表"), [Is].EqualTo(1))
        ' Where N reads, spend plus visits comes to 0 and the points log is empty, while 允许消费次数
        ' reads 9 where it started at 10.
        Assert.That(N("select 消费累计金额 + 消费次数 from 会员信息"), [Is].EqualTo(0))
        Assert.That(N("select 允许消费次数 from 会员信息"), [Is].EqualTo(9))
        Assert.That(N("select count(*) from 会员积分表"), [Is].EqualTo(0))
    End Sub
End Class
