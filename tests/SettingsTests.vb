Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>K1-K20, E12: the settings hub and its windows, company and machine, print setup, stores
''' and warehouses, the opening period, all opened from frmmain.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SettingsTests
    Private M As frmmain

    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.OnDialog = Sub(D As Form) D.Close()
        Fz.Stop()
    End Sub

    Private Sub Open_Main()
        M = FzMain.Main()
        Fz.Msgs.Clear()
    End Sub
    ''' <summary>Runs an action of a modal dialog once, outside the timer tick (so its own message boxes get answered).</summary>
    Private Shared Sub On_Dialog(Of T As Form)(ByVal A As Action(Of T))
        Fz.OnDialog = Sub(D As Form)
                          If TypeOf D Is T AndAlso D.Tag Is Nothing Then
                              D.Tag = "done"
                              D.BeginInvoke(New Action(Sub() A(CType(D, T))))
                          End If
                      End Sub
    End Sub
    Private Shared Function Sys(ByVal Name As String) As String
        Return CStr(CNsys.GetOneData("select 值 from 新系统信息 where 参数名='" & Name & "'"))
    End Function

    <Test> Public Sub K1_Settings_Hub_Opens_Every_Window()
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

    <Test> Public Sub K8_Other_Business_Setting_Saved_And_Read_Back()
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

    <Test> Public Sub K9_SMS_Settings_Saved_And_Test_Message_Sent_To_Server()
        Open_Main()
        Dim Port As Integer
        Dim L As New Sockets.TcpListener(IPAddress.Loopback, 0)
        L.Start() : Port = CType(L.LocalEndpoint, IPEndPoint).Port : L.Stop()
        Dim Url = "http://127.0.0.1:" & Port & "/sms/"
        Dim Body As String = ""
        Dim H As New HttpListener
        H.Prefixes.Add(Url) : H.Start()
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
            H.Stop()
        End Try
    End Sub

    <Test> Public Sub K9_SMS_Send_Fails_When_Server_Answers_An_Error()
        Open_Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.btnsendesms.PerformClick() : Fz.Pump(20)
        Dim E = CType(S.panset.Controls(0), Frmset_SendEsms)
        E.txturl.Text = "http://127.0.0.1:1/sms/"
        E.btnsend.PerformClick()
        Assert.That(Fz.Msgs, Does.Contain("请录入手机号码！"))
        E.txtsj.Text = "13800000000" : E.txtnr.Text = "x"
        E.btnsend.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Msgs.Last, Does.StartWith("短信发送失败！"))
    End Sub

    <Test> Public Sub K12_Company_Info_And_Machine_Number_Saved_And_Read_Back()
        Open_Main()
        On_Dialog(Of FrmSet_gsxx)(Sub(G)
                                      G.txtgsmc.Text = "测试服装店"
                                      G.txtdh.Text = "010-1234"
                                      G.Btnsave.PerformClick()
                                  End Sub)
        FzMain.Click_Open(Of Form)(M.公司信息ToolStripMenuItem)
        Fz.Pump(300)
        LOC_Str_gsmc = "" : LOC_Str_gsdh = ""
        read_gsxx()
        Assert.That(LOC_Str_gsmc, [Is].EqualTo("测试服装店"), String.Join("|", Fz.Msgs))
        Assert.That(LOC_Str_gsdh, [Is].EqualTo("010-1234"))
    End Sub

    <Test> Public Sub K12_Machine_Number_Picker_Lists_Machines()
        Open_Main()
        Dim F As New FrmSet_Jqbh_default
        F.Show() : Fz.Pump(50)
        Dim Col = F.DGV.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Name.Contains("编号")).Name
        Assert.That(F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(Col).Value)), Does.Contain("01"))
    End Sub

    <Test> Public Sub K14_Print_Setup_Template_Saved_And_Read_Back()
        Open_Main()
        On_Dialog(Of frmset_prn)(Sub(P)
                                     P.txtreport.Text = "打印格式_批发单_A4_210x297.frx"
                                     P.Btnok.PerformClick()
                                 End Sub)
        Dim F = FzMain.Click_Open(Of Form)(M.打印设置ToolStripMenuItem)
        If F IsNot Nothing AndAlso Not F.Modal Then
            CType(F, frmset_prn).txtreport.Text = "打印格式_批发单_A4_210x297.frx"
            CType(F, frmset_prn).Btnok.PerformClick()
        End If
        Fz.Pump(300)
        LOC_Str_PrnFile_report = ""
        read_gsxx()
        Assert.That(LOC_Str_PrnFile_report, [Is].EqualTo("打印格式_批发单_A4_210x297.frx"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub K15_Store_With_Warehouse_Added()
        Open_Main()
        Dim F = FzMain.Click_Open(Of FrmStore_Ck_Jqbh)(M.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem)
        On_Dialog(Of Frmlb_jq)(Sub(D)
                                   D.TxtMc.Text = "二店" : D.TxtBh.Text = "02"
                                   D.btnok.PerformClick()
                               End Sub)
        F.BtnStore_Add.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Q("select count(*) from 门店信息 where 名称='二店'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("名称").Value) = "二店")
        F.GetType.GetMethod("DGV_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {F.DGV, New DataGridViewCellEventArgs(0, R.Index)})
        On_Dialog(Of frmlb_mc)(Sub(D)
                                   D.TxtMc.Text = "二店仓"
                                   D.btnok.PerformClick()
                               End Sub)
        F.BtnCk_Add.PerformClick() : Fz.Pump(100)
        Assert.That(Fz.Q("select 门店名称 from 仓库信息 where 名称='二店仓'"), [Is].EqualTo("二店"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub K20_End_Opening_Period_Writes_Opening_Stock()
        Open_Main()
        write_sysinfo_simp_para("期初建帐", "1") '新建帐套（清空所有数据后也是）处在期初
        CNmain.RunSql("insert into 新商品信息(商品编号,商品名称,颜色,尺码,成本单价,使用,数量) values('S1','商品S1','红','M',10,1,5)")
        CNmain.RunSql("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','红','M',5)")
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.结束期初ToolStripMenuItem.PerformClick() : Fz.Pump(100)
        Assert.That(Read_sysinfo_simp_para("期初建帐"), [Is].EqualTo("0"), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select sum(数量) from 库存动态表 where 商品编号='S1' and 业务='" & YwDj_Type.Qcjz & "'"), [Is].EqualTo(5))
        Assert.That(Fz.Q("select sum(金额) from 库存动态表 where 商品编号='S1'"), [Is].EqualTo(50))
        Fz.Msgs.Clear()
        M.结束期初ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select count(*) from 库存动态表"), [Is].EqualTo(1), "a second 结束期初 writes nothing")
    End Sub

    <Test> Public Sub E12_Warehouse_List_Shows_Warehouses()
        Open_Main()
        Dim F As New Frmckxx
        F.Show() : Fz.Pump(50)
        Dim G = F.Controls.OfType(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Control)).OfType(Of DataGridView).FirstOrDefault
        If G Is Nothing Then G = CType(F.Controls.Find("DGV", True)(0), DataGridView)
        Assert.That(G.Rows.Count, [Is].GreaterThan(0))
    End Sub
End Class
