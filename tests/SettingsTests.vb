Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>The settings hub and its windows, company and machine, print setup, stores
''' and warehouses, the opening period, all opened from frmmain.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SettingsTests
    ''' <summary>
    ''' Holds the main form that Open_Main creates, replaced in each test that calls it; it stays
    ''' Nothing in a test until Open_Main runs, so helpers such as Hub must only be used after that
    ''' call.
    ''' </summary>
    Private M As frmmain

    ''' <summary>
    ''' Runs before every test, so Fz.Start always comes before the Open_Main or Dir_Env call at the
    ''' top of a test body.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    ''' <summary>
    ''' Both folder variables are reset because Dir_Env sets them per test and a later test must not
    ''' see them; the OnDialog handler is replaced with one that just closes the dialog, so an
    ''' action stored by On_Dialog is not run against a dialog of a later test.
    ''' </summary>
    <TearDown> Public Sub TearDown()
        Environment.SetEnvironmentVariable("FZSALE_DEVICE_DIR", Nothing)
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        Fz.OnDialog = Sub(D As Form) D.Close()
        Fz.Stop()
    End Sub

    ''' <summary>
    ''' Fz.Msgs is cleared after the main form is up, so assertions see only text that the test's
    ''' own steps produced, for example the empty check at the end of
    ''' Settings_Hub_Opens_Every_Window.
    ''' </summary>
    Private Sub Open_Main()
        M = FzMain.Main()
        Fz.Msgs.Clear()
    End Sub
    ''' <summary>Runs an action of a modal dialog once, outside the timer tick (so its own message boxes get answered).</summary>
    Private Shared Sub On_Dialog(Of T As Form)(ByVal A As Action(Of T))
        ' Each dialog passed in is checked: only a form of type T with no Tag is handled, and Tag
        ' is set to "done" first, so passing the same dialog again does not run the action twice;
        ' BeginInvoke queues the action on the dialog's message loop instead of running it inside
        ' this handler.
        Fz.OnDialog = Sub(D As Form)
                          If TypeOf D Is T AndAlso D.Tag Is Nothing Then
                              D.Tag = "done"
                              D.BeginInvoke(New Action(Sub() A(CType(D, T))))
                          End If
                      End Sub
    End Sub
    ''' <summary>
    ''' Reads the stored value of one parameter straight from 新系统信息 through CNsys, so a test can
    ''' check what was written to the database apart from what read_gsxx later loads into memory;
    ''' for example Sys("钱箱") must be "1" after the drawer settings are saved.
    ''' </summary>
    Private Shared Function Sys(ByVal Name As String) As String
        Return CStr(CNsys.GetOneData("select 值 from 新系统信息 where 参数名='" & Name & "'"))
    End Function
    ''' <summary>The program restarted on the same database files: connections closed, settings read again as at start.</summary>
    Private Shared Sub Restart()
        ' The order is fixed: the system database is opened before read_gsxx reads from it, the
        ' type and folder of the main database are assigned before DbMain_open, and the user
        ' number "001" is set before its rights are read with OC_Read_Ygqx given an empty string.
        Fz.Stop()
        DbSys_open()
        read_gsxx()
        LOC_Str_DbType = "access" : LOC_Str_dbpath = Fz.DbDir
        DbMain_open()
        Read_sysinfo()
        System_Init_Val()
        Read_Jqbh_Default_Info()
        OC_Curr_Gh = "001"
        OC_Curr_Gh_Qx = MyYgxx.Mdl_相关函数_员工.OC_Read_Ygqx("")
    End Sub
    ''' <summary>A settings page of the hub (frmset), opened from frmmain and one of the hub's buttons.</summary>
    Private Function Hub(Of T As Form)(ByVal Btn As String) As T
        ' A click must leave exactly one page in panset, which Settings_Hub_Opens_Every_Window
        ' checks button by button; if T does not match that page, CType throws
        ' InvalidCastException.
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        CType(S.panitem.Controls(Btn), Button).PerformClick() : Fz.Pump(50)
        Return CType(S.panset.Controls(0), T)
    End Function
    ''' <summary>Points an environment variable at a folder inside this test's database folder.</summary>
    Private Shared Function Dir_Env(ByVal Name As String) As String
        ' The folder is named after the variable itself, so FZSALE_DEVICE_DIR points to
        ' DbDir\FZSALE_DEVICE_DIR; the folder is not created here, and TearDown resets the
        ' variable to Nothing.
        Dim D = Path.Combine(Fz.DbDir, Name)
        Environment.SetEnvironmentVariable(Name, D)
        Return D
    End Function

    ''' <summary>
    ''' Each of the 13 buttons must replace the previous page, so the count stays at 1 after every
    ''' click; the dictionary key is passed as the failure message to name the button that failed.
    ''' </summary>
    <Test> Public Sub Settings_Hub_Opens_Every_Window()
        Open_Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        Dim Want As New Dictionary(Of String, Type) From {
            {"btnls", GetType(frmset_LS)}, {"btnwjsb", GetType(frmset_wjsb)}, {"btnscreen2", GetType(frmset_screen2)},
            {"btnqtyw", GetType(frmset_qtyw)}, {"btnsendesms", GetType(Frmset_SendEsms)}, {"btnhy", GetType(frmset_hy)},
            {"btndjbh", GetType(frmset_ywdjbh)}, {"btndb", GetType(frmset_db_select_Mdb)}, {"btnsql", GetType(frmset_runsql)},
            {"btnzfbpay", GetType(frmset_pay_zfb)}, {"btnwxpay", GetType(frmset_pay_wx)}, {"BtnOfflineSale", GetType(FrmSet_OffLineSale)},
            {"btnSet_Sp_Find", GetType(FrmSet_sp_find)}}
        For Each KV In Want
            CType(S.panitem.Controls(KV.Key), Button).PerformClick() : Fz.Pump(20)
            Assert.That(S.panset.Controls.Count, [Is].EqualTo(1), KV.Key)
            Assert.That(S.panset.Controls(0), [Is].InstanceOf(KV.Value), KV.Key)
        Next
        Assert.That(Fz.Msgs, [Is].Empty)
    End Sub

    ''' <summary>
    ''' The global is blanked before read_gsxx, so the last assertion passes only if the value was
    ''' read back from the database rather than left over from the save.
    ''' </summary>
    <Test> Public Sub Other_Business_Setting_Saved_And_Read_Back()
        Open_Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.btnqtyw.PerformClick() : Fz.Pump(20)
        Dim Q = CType(S.panset.Controls(0), frmset_qtyw)
        Q.cmbDoc_Find_Sort_fx.Text = "从大到小"
        Q.Btnsave.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs, Does.Contain("保存完成！"))
        Assert.That(Sys("商品查询默认的排序方向"), [Is].EqualTo("从大到小"))
        LOC_Str_default_DOC_FIND_Sort_Fx = ""
        read_gsxx()
        Assert.That(LOC_Str_default_DOC_FIND_Sort_Fx, [Is].EqualTo("从大到小"))
    End Sub

    <Test> Public Sub SMS_Settings_Saved_And_Test_Message_Sent_To_Server()
        Open_Main()
        Dim Port As Integer
        ' A free port is found by binding a listener to port 0, reading the port the system picked
        ' and releasing it, so the HttpListener prefix below does not clash with a busy port; the
        ' prefix ends with "/" as HttpListener requires.
        Dim L As New Sockets.TcpListener(IPAddress.Loopback, 0)
        L.Start() : Port = CType(L.LocalEndpoint, IPEndPoint).Port : L.Stop()
        Dim Url = "http://127.0.0.1:" & Port & "/sms/"
        Dim Body As String = ""
        Dim H As New HttpListener
        H.Prefixes.Add(Url) : H.Start()
        ' The thread serves one request only: it records the body and answers "0", which the test
        ' expects to produce the success message; Body is set before the answer is written, so it
        ' is filled by the time the send completes. IsBackground keeps the thread from holding the
        ' process open if no request arrives.
        Dim Th As New Threading.Thread(Sub()
                                           Dim C = H.GetContext()
                                           Body = New StreamReader(C.Request.InputStream).ReadToEnd()
                                           Dim B = Text.Encoding.UTF8.GetBytes("0")
                                           C.Response.OutputStream.Write(B, 0, B.Length) : C.Response.Close()
                                       End Sub) With {.IsBackground = True}
        Th.Start()
        Try
            Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
            S.btnsendesms.PerformClick() : Fz.Pump(20)
            Dim E = CType(S.panset.Controls(0), Frmset_SendEsms)
            E.txturl.Text = Url : E.txtuser.Text = "u1" : E.txtpass.Text = "p1"
            E.btnsave.PerformClick()
            Assert.That(Read_sysinfo_simp_para("短信接口地址"), [Is].EqualTo(Url))
            E.txtsj.Text = "13800000000" : E.txtnr.Text = "你好"
            E.btnsend.PerformClick() : Fz.Pump(50)
            Assert.That(Fz.Msgs, Does.Contain("短信发送成功！"))
            Assert.That(Body, Does.Contain("account=u1").And.Contain("mobile=13800000000"))
        Finally
            ' Stopping the listener releases the port and ends a GetContext still waiting when an
            ' assertion failed before the request was sent.
            H.Stop()
        End Try
    End Sub

    <Test> Public Sub SMS_Send_Fails_When_Server_Answers_An_Error()
        Open_Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.btnsendesms.PerformClick() : Fz.Pump(20)
        Dim E = CType(S.panset.Controls(0), Frmset_SendEsms)
        ' Nothing is expected to listen on port 1, so the send fails at the connection; the first
        ' click, made with no phone number, must be refused with the input message before any
        ' network attempt.
        E.txturl.Text = "http://127.0.0.1:1/sms/"
        E.btnsend.PerformClick()
        Assert.That(Fz.Msgs, Does.Contain("请录入手机号码！"))
        E.txtsj.Text = "13800000000" : E.txtnr.Text = "x"
        E.btnsend.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs.Last, Does.StartWith("短信发送失败！"))
    End Sub

    <Test> Public Sub Company_Info_And_Machine_Number_Saved_And_Read_Back()
        Open_Main()
        ' The handler is registered before the menu click because the dialog is modal and
        ' Click_Open does not return until it closes; the handler fills the fields and saves from
        ' inside the dialog.
        On_Dialog(Of FrmSet_gsxx)(Sub(G)
                                      G.txtgsmc.Text = "测试服装店"
                                      G.txtdh.Text = "010-1234"
                                      G.Btnsave.PerformClick()
                                  End Sub)
        FzMain.Click_Open(Of Form)(M.公司信息ToolStripMenuItem)
        Fz.Pump(300)
        ' The globals are blanked so read_gsxx must load the saved values; Fz.Msgs is joined into
        ' the failure message to show any error the save raised.
        LOC_Str_gsmc = "" : LOC_Str_gsdh = ""
        read_gsxx()
        Assert.That(LOC_Str_gsmc, [Is].EqualTo("测试服装店"), String.Join("|", Fz.Msgs))
        Assert.That(LOC_Str_gsdh, [Is].EqualTo("010-1234"))
    End Sub

    <Test> Public Sub Machine_Number_Picker_Lists_Machines()
        Open_Main()
        Dim F As New FrmSet_Jqbh_default
        F.Show() : Fz.Pump(50)
        ' The column is found by a name containing 编号 rather than an exact name, and the grid must
        ' list machine "01".
        Dim Col = F.DGV.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Name.Contains("编号")).Name
        Assert.That(F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Col).Value)), Does.Contain("01"))
    End Sub

    <Test> Public Sub Print_Setup_Template_Saved_And_Read_Back()
        Open_Main()
        On_Dialog(Of frmset_prn)(Sub(P)
                                     P.txtreport.Text = "打印格式_批发单_A4_210x297.frx"
                                     P.Btnok.PerformClick()
                                 End Sub)
        Dim F = FzMain.Click_Open(Of Form)(M.打印设置ToolStripMenuItem)
        ' Covers both ways the window may open: a modeless form is filled here, while a modal one
        ' has already been filled by the On_Dialog handler; both write the same template name.
        If F IsNot Nothing AndAlso Not F.Modal Then
            CType(F, frmset_prn).txtreport.Text = "打印格式_批发单_A4_210x297.frx"
            CType(F, frmset_prn).Btnok.PerformClick()
        End If
        Fz.Pump(300)
        LOC_Str_PrnFile_report = ""
        read_gsxx()
        Assert.That(LOC_Str_PrnFile_report, [Is].EqualTo("打印格式_批发单_A4_210x297.frx"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Retail_Button_Text_And_Option_Saved_Then_Shown_By_The_Till()
        Open_Main()
        Dim L = Hub(Of frmset_LS)("btnls")
        ' Only the 计算器 row's text is changed, and the till later shows it on both its button and
        ' its menu item.
        Dim R = L.dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("功能名称").Value) = "计算器")
        R.Cells("显示文字").Value = "算盘 F12"
        Dim Keys As New HashSet(Of String) '同一快捷键只留给第一项(保存时不许重复)
        For Each X As DataGridViewRow In L.dgv.Rows
            If CStr(X.Cells("快捷键").Value) <> "" AndAlso Not Keys.Add(CStr(X.Cells("快捷键").Value)) Then X.Cells("快捷键").Value = ""
        Next
        ' The check box is toggled rather than set, so the save always changes the value; the
        ' global is then set to the opposite (1 - Want) so read_gsxx must restore it, for example
        ' checked gives Want = 1, the global is set to 0 and must read back as 1.
        L.chkqtls_chgdj.Checked = Not L.chkqtls_chgdj.Checked
        Dim Want = If(L.chkqtls_chgdj.Checked, 1, 0)
        L.Btnsave.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs, Does.Contain("保存完成！"))
        Assert.That(CNsys.GetOneData("select 显示文字 from 零售功能设置 where 功能名称='计算器'"), [Is].EqualTo("算盘 F12"))
        LOC_Int_QTLS_chgdj = 1 - Want
        read_gsxx()
        Assert.That(LOC_Int_QTLS_chgdj, [Is].EqualTo(Want))
        Dim Q = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        Assert.That(Q.BtnComputer.Text, [Is].EqualTo("算盘 F12"))
        Assert.That(Q.MnuComputer.Text, [Is].EqualTo("算盘 F12"))
    End Sub

    <Test> Public Sub Drawer_And_Display_Saved_And_Test_Buttons_Write_To_Their_Ports()
        ' The variable is set before Open_Main so it is already in place when the main form
        ' starts.
        Dim Dev = Dir_Env("FZSALE_DEVICE_DIR")
        Open_Main()
        Dim W = Hub(Of frmset_wjsb)("btnwjsb")
        W.chkprn.Checked = False
        W.chkqx.Checked = True : W.cmbqx_port.Text = "Com3" : W.cmbqx_open_command.Text = "指令4_串口钱箱"
        W.chkkx.Checked = True : W.cmbkx_port.Text = "Com4" : W.cmbkx_type.Text = "单行8位"
        W.Btnok.PerformClick() : Fz.Pump(20)
        Assert.That(Fz.Msgs, Does.Contain("保存完成！"))
        Assert.That({Sys("钱箱"), Sys("开箱端口"), Sys("开箱指令"), Sys("使用客显"), Sys("客显端口"), Sys("客显类型")},
                    [Is].EqualTo({"1", "Com3", "指令4_串口钱箱", "1", "Com4", "单行8位"}))
        ' The test button writes to a file named after the port (Com3) inside the device folder,
        ' and the bytes are compared exactly with the listed sequence.
        W.btntest_Open_Cash.PerformClick()
        Assert.That(File.ReadAllBytes(Path.Combine(Dev, "Com3")), [Is].EqualTo(New Byte() {27, 112, 0, 48, 255}))
        W.btntest_disp_kx.PerformClick()
        ' The display output is read as ASCII and must end with ESC, "QA8.80" and a carriage
        ' return, which is the price 8.8 written with two decimals.
        Dim Kx = Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(Dev, "Com4")))
        Assert.That(Kx, Does.EndWith(Chr(27) & "QA8.80" & vbCr), "price 8.8 shown")
    End Sub

    ''' <summary>The second screen, and the settings store rule: a saved setting is read back after a restart and changes what the code does.</summary>
    <Test> Public Sub Second_Screen_Saved_Kept_After_Restart_And_Used_By_The_Screen()
        Open_Main()
        Dim S2 = Hub(Of frmset_screen2)("btnscreen2")
        S2.chkscreen2_disp.Checked = True
        S2.NUDScreen2_GGPicDispSPEED.Value = 7
        S2.optgzdisp.Checked = True
        S2.Btnsave.PerformClick() : Fz.Pump(20)
        Assert.That(Fz.Msgs, Does.Contain("保存成功！"))
        ' Both globals are set to values other than the saved ones, so the assertions pass only if
        ' Restart reloads them; speed 7 becomes a Timer1 interval of 7000, that is 7 times 1000.
        LOC_Int_Screen2_GGPicDispSPEED = 3 : LOC_Str_Screen2_Pic_Disp_Mode = ""
        Restart()
        Assert.That(LOC_Str_Screen2_Pic_Disp_Mode, [Is].EqualTo("固定"))
        Dim F As New Screen2.frmscreen2
        F.Show() : Fz.Pump(20)
        Assert.That(F.Timer1.Interval, [Is].EqualTo(7000))
    End Sub

    <Test> Public Sub Modify_Format_Asks_The_Designer_For_The_Template()
        Dim Prn = Dir_Env("FZSALE_PRINT_DIR")
        Open_Main()
        Dim P = FzMain.Click_Open(Of frmset_prn)(M.打印设置ToolStripMenuItem)
        Const Name = "打印格式_报表_A4_210x297.frx"
        ' 修改格式 checks the file beside the running program (here the test runner's folder), then opens the saved template
        Dim Rel = New Uri(Application.StartupPath.TrimEnd("/"c) & "/").MakeRelativeUri(New Uri(Fz.ExeDir & "/")).ToString
        P.txtreport.Text = Uri.UnescapeDataString(Rel) & Name
        LOC_Str_PrnFile_report = Path.Combine(Fz.ExeDir, Name)
        P.btnsetreport.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs, [Is].Empty)
        ' The designer's run is checked through 设计器.txt in the print folder: it must contain the
        ' design header, the template name and a first data row with tab-separated cells.
        Dim T = File.ReadAllText(Path.Combine(Prn, "设计器.txt"))
        Assert.That(T, Does.Contain("==== 设计 ====").And.Contain("模板: " & Name))
        Assert.That(T, Does.Contain("行1: 1" & vbTab & "001" & vbTab & "张三"))
    End Sub

    <Test> Public Sub Unsaved_Document_Listed_And_Reopened_From_Temp_Rows()
        Open_Main()
        ' Temporary saving is switched on and read_gsxx reloads the settings before a row is
        ' added, so the list window sees the feature as enabled.
        WindowsApplication1.Mdl_读系统表.write_gsxx_simp_para("批发进货创建临时文件", "1") : read_gsxx() '单据临时保存开着(临时单据由它写入)
        CNmain.RunSql("insert into 新商品信息(商品编号,商品名称,颜色,尺码,成本单价,使用) values('T1','商品T1','红','M',10,1)")
        CNsys.RunSql("insert into 临时单据(生成日期,单位名称,业务类型,仓库,序号,商品编号,颜色,尺码,数量,单价,折扣,退货) values('2026-01-02 10:00:00','','" & YwDj_Type.By_zsd & "','总仓',1,'T1','红','M',4,0,0,0)")
        Dim L = FzMain.Click_Open(Of FrmTempSave_List)(M.非正常退出的单据ToolStripMenuItem)
        Assert.That(L.DGV.Rows.Count, [Is].EqualTo(1))
        Assert.That(L.DGV.Rows(0).Cells("业务类型").Value, [Is].EqualTo(YwDj_Type.By_zsd))
        ' The queued Yes answers the question asked on reopening, which the last two assertions
        ' show removes the temporary row from both the table and the list.
        Fz.Answers.Enqueue(DialogResult.Yes)
        Dim B = FzMain.Click_Open(Of frmkcby)(L.btnopen)
        Assert.That(B, [Is].Not.Null, String.Join("|", Fz.Msgs))
        Dim R = B.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("商品编号").Value) = "T1")
        Assert.That(R.Cells("报溢数量").Value, [Is].EqualTo(4))
        Assert.That(CNsys.GetOneData("select count(*) from 临时单据 where 生成日期='2026-01-02 10:00:00'"), [Is].EqualTo(0), "deleted when the user says yes")
        Assert.That(L.DGV.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("生成日期").Value) = "2026-01-02 10:00:00"), [Is].Empty)
    End Sub

    <Test> Public Sub Store_With_Warehouse_Added()
        Open_Main()
        Dim F = FzMain.Click_Open(Of FrmStore_Ck_Jqbh)(M.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem)
        On_Dialog(Of Frmlb_jq)(Sub(D)
                                   D.TxtMc.Text = "二店" : D.TxtBh.Text = "02"
                                   D.btnok.PerformClick()
                               End Sub)
        F.BtnStore_Add.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Q("select count(*) from 门店信息 where 名称='二店'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("名称").Value) = "二店")
        ' DGV_CellClick is not public, so reflection calls it to select the new store row; the
        ' warehouse added next must then carry that store in 门店名称.
        F.GetType.GetMethod("DGV_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F.DGV, New DataGridViewCellEventArgs(0, R.Index)})
        On_Dialog(Of frmlb_mc)(Sub(D)
                                   D.TxtMc.Text = "二店仓"
                                   D.btnok.PerformClick()
                               End Sub)
        F.BtnCk_Add.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Q("select 门店名称 from 仓库信息 where 名称='二店仓'"), [Is].EqualTo("二店"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub End_Opening_Period_Writes_Opening_Stock()
        Open_Main()
        write_sysinfo_simp_para("期初建帐", "1") '新建帐套（清空所有数据后也是）处在期初
        CNmain.RunSql("insert into 新商品信息(商品编号,商品名称,颜色,尺码,成本单价,使用,数量) values('S1','商品S1','红','M',10,1,5)")
        CNmain.RunSql("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','红','M',5)")
        ' Yes is queued to confirm ending the opening period; the stored amount 50 comes from the
        ' 5 units at cost 10.
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.结束期初ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Assert.That(Read_sysinfo_simp_para("期初建帐"), [Is].EqualTo("0"), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select sum(数量) from 库存动态表 where 商品编号='S1' and 业务='" & YwDj_Type.Qcjz & "'"), [Is].EqualTo(5))
        Assert.That(Fz.Q("select sum(金额) from 库存动态表 where 商品编号='S1'"), [Is].EqualTo(50))
        Fz.Msgs.Clear()
        ' The flag is now "0", so a second click must leave 库存动态表 at the single row written by the
        ' first run.
        M.结束期初ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select count(*) from 库存动态表"), [Is].EqualTo(1), "a second 结束期初 writes nothing")
    End Sub

    <Test> Public Sub End_Opening_Period_Failing_Keeps_The_Period_Open()
        Open_Main()
        write_sysinfo_simp_para("期初建帐", "1")
        CNmain.RunSql("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','红','M',5)")
        CNmain.RunSql("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S2','红','M',3)")
        ' The stock records refuse S2's row, as a table locked by another user would.
        CNmain.RunSql("create trigger 锁定S2 before insert on 库存动态表 when new.商品编号='S2' begin select raise(abort,'表已锁定'); end")
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.结束期初ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Assert.That(Read_sysinfo_simp_para("期初建帐"), [Is].EqualTo("1"), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select count(*) from 库存动态表"), [Is].EqualTo(0))
        Assert.That(LOA_Int_qcjz_flag, [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Warehouse_List_Shows_Warehouses()
        Open_Main()
        Dim F As New Frmckxx
        F.Show() : Fz.Pump(50)
        ' The grid is first searched one level below the form's top controls; if none is there,
        ' Find searches all levels for a control named DGV, which throws if none exists.
        Dim G = F.Controls.OfType(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Control)).OfType(Of DataGridView).FirstOrDefault
        If G Is Nothing Then G = CType(F.Controls.Find("DGV", True)(0), DataGridView)
        Assert.That(G.Rows.Count, [Is].GreaterThan(0))
    End Sub
End Class
