Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg

''' <summary>B24 activities, B26 vouchers, K10/K11 pay settings, L1 offline settings.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PromoTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    <Test> Public Sub B26_Voucher_Add_Find_Change_Delete()
        Dim M = FzMain.Main()
        Dlg(Of frmdjj_input)(Sub(D)
                                 D.txtjhm.Text = "Q001" : D.txtje.Text = "50" : D.txtminje.Text = "200"
                                 D.BtnAdd.PerformClick()
                                 D.Close()
                             End Sub)
        M.新增代金券ToolStripMenuItem.PerformClick()
        Fz.Pump(100)
        Assert.That(N("select 金额 from 代金券 where 券号码='Q001' and 状态='正常' and 券生成方式='手工新增'"), [Is].EqualTo(50))
        Dim F = FzMain.Click_Open(Of frmdjj_find)(M.查询代金券ToolStripMenuItem)
        F.txtjhm.Text = "Q001" : F.BtnFind.PerformClick()
        Assert.That(F.DGV.Rows(0).Cells("券号码").Value, [Is].EqualTo("Q001"))
        Dlg(Of frmdjj_input)(Sub(D)
                                 D.txtje.Text = "80"
                                 D.BtnChg.PerformClick()
                             End Sub)
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("券号码")
        F.btnchg.PerformClick()
        Assert.That(N("select 金额 from 代金券 where 券号码='Q001'"), [Is].EqualTo(80))
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.DGV.ClearSelection() : F.DGV.Rows(0).Selected = True
        F.BtnDel.PerformClick()
        Assert.That(N("select count(*) from 代金券"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub B26_Voucher_Use_Rules()
        Dim D As New Class_djj._Djj With {.Mc = "券", .Jhm = "Q2", .Je = 30, .Syfs = "累计扣款", .Start_Rq = Now.AddDays(-1), .End_Rq = Now.AddDays(1), .Min_Xfje = 100}
        Assert.That(Class_djj.Djj_Add(D), [Is].True)
        ' below the minimum spend, then more than the voucher holds: refused, nothing changes
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 99, 10, ""), [Is].False)
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 150, 31, ""), [Is].False)
        ' 累计扣款 keeps the rest on the voucher; spending it all marks it used
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L1", 150, 10, ""), [Is].True)
        Assert.That(N("select 金额 from 代金券 where 券号码='Q2' and 状态='正常'"), [Is].EqualTo(20))
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L2", 150, 20, ""), [Is].True)
        Assert.That(Fz.Q("select 状态 from 代金券 where 券号码='Q2'"), [Is].EqualTo("已使用"))
        Assert.That(Class_djj.Jhm_Check_Use(True, True, "Q2", "L3", 150, 1, ""), [Is].False)
    End Sub

    <Test> Public Sub B24_Define_Spend_And_Save_Activity_And_Delete_It()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmqt_hd)(M.零售活动定义ToolStripMenuItem)
        Dlg(Of frmqt_hd_input)(Sub(H)
                                   H.txthdmc.Text = "满100减20" : H.txtmzje.Text = "100" : H.txthdje.Text = "20"
                                   H.btnsave.PerformClick()
                               End Sub)
        F.ContextMenuStrip_add.Items.Cast(Of ToolStripItem).First(Function(x) x.Text = Mdl_全局变量.LSHD.MJJE).PerformClick()
        Assert.That(N("select 活动金额 from 零售活动 where 活动名称='满100减20' and 活动类型='" & Mdl_全局变量.LSHD.MJJE & "'"), [Is].EqualTo(20).Or.EqualTo(100))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1))
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("活动名称")
        F.BtnDel.PerformClick()
        Assert.That(N("select count(*) from 零售活动"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub K10_K11_Pay_Settings_Saved_And_Read_Back()
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.Set_CurFrm(S.btnzfbpay)
        Dim Z = S.panset.Controls.OfType(Of frmset_pay_zfb).First
        Z.txtzfbzh.Text = "shop@alipay"
        Z.Btnsave.PerformClick()
        S.Set_CurFrm(S.btnwxpay)
        Dim W = S.panset.Controls.OfType(Of frmset_pay_wx).First
        W.txtsub_mchid.Text = "1900001"
        W.Btnsave.PerformClick()
        ZFB_config.Config.sj_Zfbzh = "" : WxPayAPI.WxPayConfig.SUB_MCHID = ""
        Read_sysinfo()
        Assert.That(ZFB_config.Config.sj_Zfbzh, [Is].EqualTo("shop@alipay"))
        Assert.That(WxPayAPI.WxPayConfig.SUB_MCHID, [Is].EqualTo("1900001"))
    End Sub

    <Test> Public Sub L1_Offline_Settings_Saved_And_Refused_On_Local_Db()
        Dim M = FzMain.Main()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.Set_CurFrm(S.BtnOfflineSale)
        Dim O = S.panset.Controls.OfType(Of FrmSet_OffLineSale).First
        O.OptOffLineSale_Down_Date.Checked = True
        O.Btnsave.PerformClick()
        Assert.That(Fz.Msgs.Last, [Is].EqualTo("保存完成！"))
        OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode = 1
        read_gsxx()
        Assert.That(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode, [Is].EqualTo(2))
        O.chkOffLineSale_Use.Checked = True
        O.Btnsave.PerformClick()
        Assert.That(OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use, [Is].EqualTo(0))
    End Sub
End Class
