Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>Report windows opened from frmmain, run on a wholesale bill (and a purchase
''' receipt) saved through the program's own document windows.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ReportTests
    ''' <summary>
    ''' M is the main window set up in SetUp. Menu items and hub buttons are taken from it, and Item
    ''' reads its properties by name.
    ''' </summary>
    Private M As frmmain

    ''' <summary>
    ''' Every test starts from one saved wholesale bill: 1 × S1 to customer K1 at price 20 with cost
    ''' 10, taken from stock of 5, which leaves 4. The report figures checked below come from it.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
        Fz.Answers.Enqueue(DialogResult.Yes) '结束期初
        M = FzMain.Main()
        X("insert into 客户信息(客户编号,客户) values('K1','客户一')")
        X("insert into 供应商信息(供应商编号,供应商) values('G1','供应商一')")
        X("insert into 新商品信息(商品编号,商品名称,颜色,尺码,进货价,批发价,零售价,成本单价,使用,数量) values('S1','商品S1','红','M',10,20,20,10,1,5)")
        X("insert into spyscmzjm(助记码,商品编号,颜色,尺码) values('S1','S1','红','M')")
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','红','M',5)")
        ' Dlg answers the save-type chooser that appears while saving the bill below.
        Fz.OnDialog = AddressOf Dlg
        '批发销售 1 件 S1，单价 20，成本 10
        Dim P = FzMain.Click_Open(Of frmpf)(M.批发销售ToolStripMenuItem1)
        P.Uc_kh1.SetBh("K1")
        Input(P, "S1")
        Click(P, "BtnSave")
        Assert.That(Fz.Q("select 合计金额 from 批发总表"), [Is].EqualTo(20), String.Join("|", Fz.Msgs))
        P.Close()
        ' Messages from setup are cleared, so tests that compare the whole message list see only
        ' their own.
        Fz.Msgs.Clear()
    End Sub
    <TearDown> Public Sub TearDown()
        ' Any dialog that appears while stopping is just closed, instead of going to a test's own
        ' handler.
        Fz.OnDialog = Sub(D As Form) D.Close()
        Fz.Stop()
    End Sub

#Region "helpers"
    Private Sub Dlg(ByVal F As Form)
        ' The save-type chooser is answered with BtnZsd; any other dialog is closed.
        If TypeOf F Is Frmdjsavetype_select Then CType(F, Frmdjsavetype_select).BtnZsd.PerformClick() Else F.Close()
    End Sub
    Private Shared Sub X(ByVal Sql As String)
        CNmain.RunSql(Sql)
    End Sub
    Private Shared Sub Key(ByVal C As Control, ByVal K As Keys)
        ' KeyDown cannot be raised through a public member, so the protected OnKeyDown is invoked
        ' by reflection.
        C.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, New Object() {New KeyEventArgs(K)})
        Fz.Pump(30)
    End Sub
    Private Shared Sub Input(ByVal F As Form, ByVal ParamArray Codes() As String)
        ' The search covers nested controls and takes the first TextBox named TxtSpbh. Each code
        ' is entered with Enter, as a scanner would.
        Dim T = CType(F.Controls.Find("TxtSpbh", True)(0), TextBox)
        For Each C In Codes
            T.Text = C : Key(T, Keys.Enter)
        Next
    End Sub
    Private Shared Sub Click(ByVal F As Control, ByVal Name As String)
        ' The button is found by name in nested controls; a missing name fails on the (0) index.
        CType(F.Controls.Find(Name, True)(0), Button).PerformClick()
        Fz.Pump(50)
    End Sub
    Private Function Item(ByVal Name As String) As Object
        ' In VB, controls declared WithEvents are properties, so menu items can be read by name,
        ' including non-public ones.
        Return GetType(frmmain).GetProperty(Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(M)
    End Function
    Private Shared Function Grid(ByVal F As Control) As DataGridView
        Return CType(F.Controls.Find("DGV", True)(0), DataGridView)
    End Function
    ''' <summary>Values of a column over all rows of the report's grid (sum row included).</summary>
    Private Shared Function Col(ByVal F As Control, ByVal Name As String) As List(Of String)
        Dim G = Grid(F)
        ' The column check runs first, so a missing column fails with a message naming it rather
        ' than with an exception.
        Assert.That(G.Columns.Contains(Name), Name & " not in " & F.Name)
        ' Empty cells become "", so callers can filter out blank and sum-row cells by comparing
        ' with "".
        Return G.Rows.Cast(Of DataGridViewRow).Select(Function(r) If(r.Cells(Name).Value Is Nothing, "", r.Cells(Name).Value.ToString)).ToList
    End Function
    ''' <summary>Opens a report from its frmmain item, sets the customer/supplier picker when given, and runs 统计.</summary>
    Private Function Run(ByVal ItemName As String, Optional ByVal Kh As String = "", Optional ByVal Gys As String = "") As Form
        Dim F = FzMain.Click_Open(Of Form)(Item(ItemName))
        Assert.That(F, [Is].Not.Null, ItemName)
        ' The form is only typed as Form, so SetBh is called late-bound on the customer picker
        ' found by name.
        If Kh <> "" Then CallByName(F.Controls.Find("Uc_kh1", True)(0), "SetBh", CallType.Method, Kh)
        If Gys <> "" Then CallByName(F.Controls.Find("Uc_Gys1", True)(0), "SetBh", CallType.Method, Gys)
        Click(F, "BtnFind")
        Return F
    End Function
#End Region

    ''' <summary>Each report lists the saved wholesale bill (1 x S1 at 20, cost 10) with these figures.</summary>
    <TestCase("zhxs_销售汇总ToolStripMenuItem", "", "销售金额", "20", TestName:="Sales_Summary")>
    <TestCase("zhxs_销售明细ToolStripMenuItem", "", "销售数量", "1", TestName:="Sales_Detail")>
    <TestCase("zhxs_年报ToolStripMenuItem", "", "销售毛利", "10", TestName:="Sales_Year")>
    <TestCase("zhxs_月报ToolStripMenuItem", "", "销售金额", "20", TestName:="Sales_Month")>
    <TestCase("zhxs_日报ToolStripMenuItem", "", "销售成本", "10", TestName:="Sales_Day")>
    <TestCase("zhxs_分时段ToolStripMenuItem", "", "单据数", "1", TestName:="Sales_Hour")>
    <TestCase("zhxs_销售排行ToolStripMenuItem", "", "销售金额", "20", TestName:="Sales_Ranking")>
    <TestCase("zhxs_销售比较ToolStripMenuItem", "", "金额增减", "20", TestName:="Sales_Comparison")>
    <TestCase("zhkc_库存查询ToolStripMenuItem", "", "库存数量", "4", TestName:="Stock_On_Hand")>
    <TestCase("zhkc_库存汇总ToolStripMenuItem", "", "本期出库数量", "1", TestName:="Stock_Summary")>
    <TestCase("zhkc_库存明细ToolStripMenuItem", "", "变动数量", "-1", TestName:="Stock_Detail")>
    <TestCase("zhkc_综合业务表ToolStripMenuItem", "", "销售金额", "20", TestName:="Business_Summary")>
    <TestCase("zhcx_经营报表ToolStripMenuItem", "", "金额", "20", TestName:="Business_Report")>
    <TestCase("zhkh_客户应收帐簿ToolStripMenuItem", "K1", "应收金额", "20", TestName:="Customer_Ledger")>
    <TestCase("zhkh_销售汇总ToolStripMenuItem", "K1", "销售金额", "20", TestName:="Customer_Sales_Summary")>
    <TestCase("zhkh_客户销售商品查询ToolStripMenuItem", "K1", "销售数量", "1", TestName:="Customer_Products")>
    <TestCase("zhywy_业务员业绩明细ToolStripMenuItem", "", "销售金额", "20", TestName:="Salesperson_Detail")>
    <TestCase("zhcw_店铺运营情况ToolStripMenuItem", "", "销售毛利", "10", TestName:="Store_Operations")>
    Public Sub Report_Shows_Wholesale_Bill(ByVal ItemName As String, ByVal Kh As String, ByVal ColName As String, ByVal Expected As String)
        ' Figures come from the setup bill: profit 20 - 10 = 10, remaining stock 5 - 1 = 4, and
        ' stock change -1. The comparison shows 20 because the earlier period has nothing.
        Dim F = Run(ItemName, Kh)
        Assert.That(Col(F, ColName), Does.Contain(Expected), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Low_Stock_Alert_Lists_Shortage_Also_With_Pending_Orders()
        ' With a lower limit of 10 and 4 on hand, the alert must show a shortage of 10 - 4 = 6.
        X("update 新商品信息 set 库存下限=10 where 商品编号='S1'")
        Dim F = Run("zhkc_库存报警ToolStripMenuItem")
        Assert.That(Col(F, "欠缺数量"), Does.Contain("6"))
        ' With pending orders ticked, S1 must still be listed.
        CType(F.Controls.Find("chkjhyd", True)(0), CheckBox).Checked = True
        Click(F, "BtnFind")
        Assert.That(Col(F, "商品编号"), Does.Contain("S1"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Return_Statistics_Count_Wholesale_Return()
        ' A wholesale return of 1 × S1 to K1 is saved on top of the setup sale.
        Dim P = FzMain.Click_Open(Of frmpf)(M.批发退货ToolStripMenuItem1)
        P.Uc_kh1.SetBh("K1")
        Input(P, "S1")
        Click(P, "BtnSave")
        Dim F = Run("zhxs_退货统计ToolStripMenuItem")
        Assert.That(Col(F, "退货数量"), Does.Contain("1"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Sales_By_Store_Needs_Store_Then_Lists()
        Dim F = Run("zhxs_按门店统计商品ToolStripMenuItem")
        ' Running the report with no store ticked only gives a prompt; ticking 总店 then lets it
        ' list S1.
        Assert.That(Fz.Msgs, Does.Contain("请先选择统计的门店！"))
        Dim C = CType(F.Controls.Find("ChkStoreName", True)(0), CheckedListBox)
        C.SetItemChecked(C.Items.IndexOf("总店"), True)
        Click(F, "BtnFind")
        Assert.That(Col(F, "商品编号"), Does.Contain("S1"))
    End Sub

    ''' <summary>With S1 and S2 bought and sold, the detail window opened from the S1 row lists S1 only.</summary>
    <TestCase("zhxs_销售汇总ToolStripMenuItem", "Btnlookmx", TestName:="Sales_Summary_Row_Detail")>
    <TestCase("zhxs_按门店统计商品ToolStripMenuItem", "Btnlookmx", TestName:="Sales_By_Store_Row_Detail")>
    <TestCase("zhkc_综合业务表ToolStripMenuItem", "btnlookmx", TestName:="Business_Summary_Row_Detail")>
    <TestCase("zhywy_业务员业绩汇总ToolStripMenuItem", "Btnlookmx", TestName:="Salesperson_Summary_Row_Detail")>
    <TestCase("zhcg_商品采购汇总ToolStripMenuItem", "Btnlookmx", TestName:="Purchase_Summary_Row_Detail")>
    <TestCase("zhkc_库存汇总ToolStripMenuItem", "btnlookmx", TestName:="Stock_Summary_Row_Detail")>
    Public Sub Summary_Row_Detail_Lists_That_Product(ByVal ItemName As String, ByVal Btn As String)
        ' S2 is added, both S1 and S2 are bought from G1, and S2 is then sold. This gives every
        ' report a second product besides S1, so the detail has to filter by product.
        X("insert into 新商品信息(商品编号,商品名称,颜色,尺码,进货价,批发价,零售价,成本单价,使用,数量) values('S2','商品S2','红','M',10,20,20,10,1,5)")
        X("insert into spyscmzjm(助记码,商品编号,颜色,尺码) values('S2','S2','红','M')")
        Dim J = FzMain.Click_Open(Of Frmjh)(M.采购进货ToolStripMenuItem1)
        J.Uc_Gys1.SetBh("G1")
        Input(J, "S1", "S2")
        Click(J, "BtnSave")
        Dim P = FzMain.Click_Open(Of frmpf)(M.批发销售ToolStripMenuItem1)
        P.Uc_kh1.SetBh("K1")
        Input(P, "S2")
        Click(P, "BtnSave")
        Dim F = FzMain.Click_Open(Of Form)(Item(ItemName))
        Dim Stores = F.Controls.Find("ChkStoreName", True)
        ' A store is ticked only on reports that have a store list, and zero-rebate rows are
        ' included only where that box exists.
        If Stores.Length > 0 Then CType(Stores(0), CheckedListBox).SetItemChecked(CType(Stores(0), CheckedListBox).Items.IndexOf("总店"), True)
        If F.Controls.Find("chkInFdlZero", True).Length > 0 Then CType(F.Controls.Find("chkInFdlZero", True)(0), CheckBox).Checked = True
        Click(F, "BtnFind")
        Dim G = Grid(F)
        ' Making a cell of the S1 row current is what makes the detail button open details for S1.
        G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(r) "S1".Equals(r.Cells("商品编号").Value)).Cells("商品编号")
        Dim D = FzMain.Click_Open(Of Form)(F.Controls.Find(Btn, True)(0))
        ' Blank cells, such as the sum row's, are dropped and duplicates removed, so the result
        ' must be exactly S1.
        Assert.That(Col(D, "商品编号").Where(Function(v) v <> "").Distinct.ToList, [Is].EqualTo({"S1"}), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>Supplier and purchase reports on a purchase receipt of 1 x S1 at 10.</summary>
    <TestCase("zhgys_供应商应付帐簿ToolStripMenuItem", "G1", "应付金额", "10", TestName:="Supplier_Ledger")>
    <TestCase("zhgys_往来明细ToolStripMenuItem", "", "合计金额", "10", TestName:="Supplier_Account_Detail")>
    <TestCase("zhgys_采购汇总ToolStripMenuItem", "", "采购金额", "10", TestName:="Supplier_Purchase_Summary")>
    <TestCase("zhgys_采购明细ToolStripMenuItem", "", "采购数量", "1", TestName:="Supplier_Purchase_Detail")>
    <TestCase("zhgys_供应商采购商品查询ToolStripMenuItem", "", "采购数量", "1", TestName:="Supplier_Products")>
    <TestCase("zhgys_商品采购价差异ToolStripMenuItem", "", "进货次数", "1", TestName:="Purchase_Price_Difference")>
    <TestCase("zhcg_商品采购汇总ToolStripMenuItem", "", "采购金额", "10", TestName:="Purchase_Summary")>
    <TestCase("zhcg_商品采购明细ToolStripMenuItem", "", "采购金额", "10", TestName:="Purchase_Detail")>
    <TestCase("zhcg_采购排行ToolStripMenuItem", "", "采购数量", "1", TestName:="Purchase_Ranking")>
    Public Sub Report_Shows_Purchase(ByVal ItemName As String, ByVal Gys As String, ByVal ColName As String, ByVal Expected As String)
        ' Purchasing 1 × S1 from G1 at its 进货价 of 10 provides the 10 and 1 that the purchase
        ' reports are checked for.
        Dim J = FzMain.Click_Open(Of Frmjh)(M.采购进货ToolStripMenuItem1)
        J.Uc_Gys1.SetBh("G1")
        Input(J, "S1")
        Click(J, "BtnSave")
        Dim F = Run(ItemName, "", Gys)
        Assert.That(Col(F, ColName), Does.Contain(Expected), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Hubs_Open_Every_Tab()
        ' The login is done first, so the shift report found on one of the hub tabs has a start
        ' time.
        Dim L As New frmenter("进入系统") '登录写下 进入系统 的时间（零售交班报表从它起算）
        L.Show() : Fz.Pump(50)
        L.Cmbgh.Text = "001" : L.TxtPass.Text = ""
        L.Btnenter.PerformClick()
        For Each Btn In {M.UC_Btn_Down_report_zhcx1, M.UC_Btn_Down_report_zhxs1, M.UC_Btn_Down_report_zhgys1}
            Dim F = FzMain.Click_Open(Of Form)(Btn)
            Dim Tc = CType(F.Controls.Find("TabControl1", True)(0), TabControl)
            For i = 0 To Tc.TabPages.Count - 1
                Tc.SelectedIndex = i : Fz.Pump(20)
                ' Each tab, once selected, must hold exactly one embedded Form.
                Assert.That(Tc.TabPages(i).Controls.OfType(Of Form).Count, [Is].EqualTo(1), F.Name & ":" & Tc.TabPages(i).Text)
            Next
            F.Close()
        Next
        ' No prompt may be raised while any tab opens.
        Assert.That(Fz.Msgs, [Is].Empty)
    End Sub

    <Test> Public Sub Reports_Ask_For_Their_Key_Filter()
        Run("zhkh_客户应收帐簿ToolStripMenuItem")
        Run("zhgys_供应商应付帐簿ToolStripMenuItem")
        Run("zhcw_分店价格比较ToolStripMenuItem")
        ' Each report is run without its filter, so the prompts must appear in the same order as
        ' the runs.
        Assert.That(Fz.Msgs, [Is].EqualTo({"请先选择客户！", "请先选择供应商！", "请先选择分店名称！"}))
    End Sub

    <Test> Public Sub Sales_Detail_Needs_A_Business_Type()
        Dim F = FzMain.Click_Open(Of Form)(Item("zhxs_销售明细ToolStripMenuItem"))
        CType(F.Controls.Find("chkyw_ls", True)(0), CheckBox).Checked = False
        CType(F.Controls.Find("chkyw_pf", True)(0), CheckBox).Checked = False
        Click(F, "BtnFind")
        Assert.That(Fz.Msgs, Does.Contain("至少需要选择一种业务!"))
        CType(F.Controls.Find("chkyw_ls", True)(0), CheckBox).Checked = True
        Click(F, "BtnFind")
        ' With retail only there are no sales, so the only value is the sum row's 0.
        Assert.That(Col(F, "销售数量"), [Is].EqualTo({"0"}), "retail only: the wholesale bill is left out")
    End Sub

    <Test> Public Sub Preview_A_Report_Grid()
        Dim Dir = Path.Combine(Fz.DbDir, "prn")
        ' FZSALE_PRINT_DIR names the folder the test then searches for .txt output; it is cleared
        ' in Finally.
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Dir)
        Try
            Dim F = Run("zhxs_销售汇总ToolStripMenuItem")
            Fz.OnDialog = Sub(D As Form)
                              If TypeOf D Is frmprndgv Then
                                  Dim P = CType(D, frmprndgv)
                                  ' The 打印 button is expected to be disabled, so only 预览 is
                                  ' clicked.
                                  Assert.That(P.btnprn.Enabled, [Is].False, "no printer installed: 打印 is off")
                                  P.btnpre.PerformClick()
                                  P.Close()
                              End If
                          End Sub
            Click(F, "BtnPrn")
            Fz.Pump(200)
            Assert.That(Directory.Exists(Dir), String.Join("|", Fz.Msgs))
            Dim Txt = String.Join("", Directory.GetFiles(Dir, "*.txt").Select(Function(p) File.ReadAllText(p)))
            Assert.That(Txt, Does.Contain("==== 预览 ====").And.Contain("商品S1"), String.Join("|", Fz.Msgs))
            ' A numbered line for the S1 row must show its amount of 20.
            Assert.That(Txt, Does.Match("行\d+: .*S1.*20"))
        Finally
            Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        End Try
    End Sub

    <Test> Public Sub Chart_Of_A_Report()
        Dim F = Run("zhxs_销售汇总ToolStripMenuItem")
        Dim Ch As frmchart = Nothing
        Fz.OnDialog = Sub(D As Form)
                          If TypeOf D Is frmselect_chart_colname Then
                              Dim S = CType(D, frmselect_chart_colname)
                              ' The chart is drawn on 销售金额; the chart window is kept and closed so
                              ' its values can be checked.
                              S.cmblb.Text = "销售金额" : S.BtnOK.PerformClick()
                          ElseIf TypeOf D Is frmchart Then
                              Ch = CType(D, frmchart) : D.Close()
                          End If
                      End Sub
        Click(F, "btnchart")
        Fz.Pump(200)
        Assert.That(Ch, [Is].Not.Null)
        ' S1's row supplies the only point: label 商品S1 with value 20.
        Assert.That(Ch.X_Vals, [Is].EqualTo({"商品S1"}))
        Assert.That(Ch.Y_Vals, [Is].EqualTo({20D}))
    End Sub

    <Test> Public Sub Grid_Column_Settings_Saved_And_Read_Back()
        Dim F = Run("zhxs_销售汇总ToolStripMenuItem")
        Fz.OnDialog = Sub(D As Form)
                          ' Tag marks the menu as handled, so a repeat call for the same window
                          ' does nothing.
                          If TypeOf D Is frmDgvMenu AndAlso D.Tag Is Nothing Then
                              D.Tag = "done"
                              Dim S = CType(D, frmDgvMenu)
                              Dim I = S.clbcol.Items.IndexOf("销售成本")
                              ' Unticking 销售成本 must hide that column now and on every later window
                              ' of this report.
                              S.clbcol.SetItemChecked(I, False)
                              S.BeginInvoke(New Action(AddressOf S.btnsave.PerformClick)) '保存后的提示框在计时器之外弹出
                          End If
                      End Sub
        Click(F, "BtnDgvSet")
        Fz.Pump(200)
        Assert.That(Grid(F).Columns("销售成本").Visible, [Is].False)
        F.Close()
        Fz.OnDialog = Nothing
        Dim F2 = Run("zhxs_销售汇总ToolStripMenuItem")
        Assert.That(Grid(F2).Columns("销售成本").Visible, [Is].False, "layout read back on a new window")
        Assert.That(Grid(F2).Columns("销售金额").Visible, [Is].True)
    End Sub

    ''' <summary>商品查询's grid has more columns than Mono's DataGridView sorts in a stable way.</summary>
    <Test> Public Sub Column_Moved_Up_Is_Shown_And_Saved_In_That_Order()
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        Click(F, "BtnFind")
        Fz.OnDialog = Sub(D As Form)
                          If TypeOf D Is frmDgvMenu AndAlso D.Tag Is Nothing Then
                              D.Tag = "done"
                              Dim S = CType(D, frmDgvMenu)
                              ' 类别 is moved up one place, which must put it immediately before
                              ' 商品名称.
                              S.clbcol.SelectedIndex = S.clbcol.Items.IndexOf("类别")
                              S.btnup.PerformClick()
                              S.BeginInvoke(New Action(AddressOf S.btnsave.PerformClick))
                          End If
                      End Sub
        Click(F, "BtnDgvSet")
        Fz.Pump(200)
        Assert.That(Grid(F).Columns("类别").DisplayIndex, [Is].EqualTo(Grid(F).Columns("商品名称").DisplayIndex - 1), String.Join("|", Fz.Msgs))
        Dim Sql = "select 顺序 from 表格列设置 where 表格名称 like 'frmDoc_Find.DGV.%' and 列名称="
        ' The saved 顺序 values follow the same rule as the display order, one apart.
        Assert.That(CNsys.GetOneData(Sql & "'类别'"), [Is].EqualTo(CNsys.GetOneData(Sql & "'商品名称'") - 1))
        F.Close()
        Fz.OnDialog = Nothing
        ' A fresh window and search must show the saved order again.
        Dim F2 = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        Click(F2, "BtnFind")
        Assert.That(Grid(F2).Columns("类别").DisplayIndex, [Is].EqualTo(Grid(F2).Columns("商品名称").DisplayIndex - 1), "layout read back on a new window")
    End Sub
#Region "member and retail reports"
    ''' <summary>Member V1: 100 recharged at 会员充值, 50 points at 增加积分, then a retail sale at 前台零售 of
    ''' S1 (20) with A1 given free (赠送商品).</summary>
    Private Sub Member_Sale()
        X("insert into 会员信息 (会员卡号,姓名,会员类别,卡内余额,积分点数,折扣,出生日期,出生日期年,出生日期月,出生日期日,停用,起始消费时间,终止消费时间,建卡日期,最后变更日期,最新消费日期,门店名称) values ('V1','张三','',0,0,1,'1990-01-01',1990,1,1,false,'2020-01-01','2099-01-01','2020-01-01','2020-01-01','2020-01-01','总店')")
        X("update 新商品信息 set 会员价=20,零售折扣=1 where 商品编号='S1'")
        X("insert into 新商品信息(商品编号,商品名称,颜色,尺码,零售价,会员价,零售折扣,成本单价,使用) values('A1','商品A1','红','M',5,5,1,2,1)")
        X("insert into spyscmzjm(助记码,商品编号,颜色,尺码) values('A1','A1','红','M')")
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','A1','红','M',5)")
        Dim C = FzMain.Click_Open(Of frmhyxx_hycz)(M.会员充值ToolStripMenuItem)
        ' The card number is typed, focus is moved to the amount box and messages are run, all
        ' before the amount is entered.
        C.txthykh.Text = "V1" : C.txtczje.Focus() : Fz.Pump(50)
        C.txtczje.Text = "100"
        ' A No is enqueued for the prompt that follows the recharge.
        Fz.Answers.Enqueue(DialogResult.No)
        C.btnok.PerformClick() : C.Close()
        Dim J = FzMain.Click_Open(Of frmhyxx_jf_add)(M.增加积分ToolStripMenuItem)
        J.txthykh.Text = "V1" : J.txtjf.Text = "50"
        J.btnok.PerformClick() : J.Close()
        Dim Q = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        Dim Seen As New HashSet(Of Form)
        ' Card V1 is entered when the till asks for a member card. The payment is 20 in cash. Any
        ' other dialog is closed.
        Fz.OnDialog = Sub(D As Form)
                          If Not Seen.Add(D) Then Return
                          D.BeginInvoke(New MethodInvoker(Sub()
                                                              If TypeOf D Is frmhyxx_GetHykh Then
                                                                  CType(D, frmhyxx_GetHykh).txthykh.Text = "V1" : CType(D, frmhyxx_GetHykh).btnok.PerformClick()
                                                              ElseIf TypeOf D Is frmqt_jywc Then
                                                                  Dim W = CType(D, frmqt_jywc)
                                                                  W.cmbjsfs1.SelectedItem = "现金" : W.txtje1.Text = "20" : W.btnok.PerformClick()
                                                              Else
                                                                  D.Close()
                                                              End If
                                                          End Sub))
                      End Sub
        Call_Private(Q.btnhyk, "OnClick", EventArgs.Empty) : Fz.Pump(100)
        For Each Code In {"S1", "A1"}
            FzMain.Ring(Q, Code)
        Next
        ' Row 1 is A1; it is made current and the only selected row before it is marked free.
        Q.DGV.CurrentCell = Q.DGV.Rows(1).Cells("商品编号") : Q.DGV.ClearSelection() : Q.DGV.Rows(1).Selected = True
        Fz.Answers.Enqueue(DialogResult.Yes)
        Call_Private(Q.BtnZsSp, "OnClick", EventArgs.Empty) : Fz.Pump(50)
        Call_Private(Q.BtnJs_Cash, "OnClick", EventArgs.Empty) : Fz.Pump(300)
        ' The header must show member V1 paying 20, which is S1 alone, because A1 was given free.
        Assert.That(CStr(Fz.Q("select 会员卡号 & '/' & 合计金额 from 零售总表")), [Is].EqualTo("V1/20"), String.Join("|", Fz.Msgs))
        Q.Close()
        ' The default handler is restored for the report run that follows.
        Fz.OnDialog = AddressOf Dlg
    End Sub
    Private Shared Sub Call_Private(ByVal O As Object, ByVal Name As String, ParamArray Args() As Object)
        ' Public methods are found too, so the same helper works for either kind of member.
        O.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(O, Args)
    End Sub

    <TestCase("zhxs_零售活动统计ToolStripMenuItem", "活动名称", "赠送商品", TestName:="Retail_Activity_Statistics")>
    <TestCase("zhhy_余额统计ToolStripMenuItem", "卡内余额", "100", TestName:="Member_Balance")>
    <TestCase("zhhy_余额统计ToolStripMenuItem", "期间充值", "100", TestName:="Member_Balance_Recharged")>
    <TestCase("zhhy_购物汇总会员ToolStripMenuItem", "购物金额", "20", TestName:="Member_Shopping_By_Member")>
    <TestCase("zhhy_购物汇总商品ToolStripMenuItem", "购物数量", "1", TestName:="Member_Shopping_By_Product")>
    <TestCase("zhhy_购物明细ToolStripMenuItem", "商品编号", "A1", TestName:="Member_Shopping_Detail")>
    <TestCase("zhhy_积分汇总ToolStripMenuItem", "期间积分变化", "50", TestName:="Member_Points_Summary")>
    <TestCase("zhhy_积分明细ToolStripMenuItem", "积分变化", "50", TestName:="Member_Points_Detail")>
    Public Sub Report_Shows_Member_Sale(ByVal ItemName As String, ByVal ColName As String, ByVal Expected As String)
        ' Figures come from Member_Sale: 100 recharged, 50 points, 20 spent, and A1 listed under
        ' 赠送商品.
        Member_Sale()
        Dim F = Run(ItemName)
        Assert.That(Col(F, ColName), Does.Contain(Expected), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Birthday_Members_Lists_Today_Only()
        Dim D = Today
        ' B1's birthday is today. B2 is set 40 days later, outside the list, so only B1 should
        ' appear.
        X("insert into 会员信息 (会员卡号,姓名,出生日期,出生日期年,出生日期月,出生日期日,停用) values ('B1','今天','1990-" & D.ToString("MM-dd") & "',1990," & D.Month & "," & D.Day & ",false)")
        D = D.AddDays(40)
        X("insert into 会员信息 (会员卡号,姓名,出生日期,出生日期年,出生日期月,出生日期日,停用) values ('B2','以后','1990-" & D.ToString("MM-dd") & "',1990," & D.Month & "," & D.Day & ",false)")
        Dim F = FzMain.Click_Open(Of frmhyxx_find)(Item("zhhy_生日会员ToolStripMenuItem"))
        Assert.That(Col(F, "会员卡号").Where(Function(v) v <> ""), [Is].EqualTo({"B1"}), String.Join("|", Fz.Msgs))
    End Sub
#End Region

    <Test> Public Sub Salesperson_Summary_Includes_Zero_Rebate_When_Ticked()
        Dim F = Run("zhywy_业务员业绩汇总ToolStripMenuItem")
        ' By default only the sum row's 0 appears, since the bill's salesperson has a rebate rate
        ' of 0.
        Assert.That(Col(F, "销售金额"), [Is].EqualTo({"0"}), "rows with rebate rate 0 are left out by default")
        CType(F.Controls.Find("chkInFdlZero", True)(0), CheckBox).Checked = True
        Click(F, "BtnFind")
        Assert.That(Col(F, "销售金额"), Does.Contain("20"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Shift_Report_Without_Login_Record_Starts_Today()
        ' With no login record in the log, the shift report must start from today.
        X("delete from 系统日志 where 内容='进入系统'")
        Dim F = FzMain.Click_Open(Of frmreport_jbbb)(Item("zhcx_零售交班报表ToolStripMenuItem"))
        Assert.That(F, [Is].Not.Null, String.Join("|", Fz.Msgs))
        Assert.That(F.DTPrq1.Value, [Is].EqualTo(Today))
    End Sub

    <Test> Public Sub Customers_Over_Credit_Limit_And_Overdue_Bills()
        ' K1 owes 20 against a limit of 10, so it is listed. K2 has the same limit but owes
        ' nothing.
        X("update 客户信息 set 欠款上限=10 where 客户编号='K1'")
        X("insert into 客户信息(客户编号,客户,欠款上限) values('K2','客户二',10)")
        Dim K = FzMain.Click_Open(Of frmkh_Find)(Item("zhkh_欠款超上限的客户ToolStripMenuItem"))
        K.BtnFind.PerformClick() : Fz.Pump(50)
        Assert.That(Col(K, "客户编号").Where(Function(v) v <> ""), [Is].EqualTo({"K1"}), String.Join("|", Fz.Msgs))
        Dim P = FzMain.Click_Open(Of frmpf_find)(Item("zhkh_超期未结清的单据ToolStripMenuItem"))
        P.BtnFind.PerformClick() : Fz.Pump(50)
        Assert.That(Col(P, "单据编号").Where(Function(v) v <> ""), [Is].Empty, "not yet overdue")
        ' Moving the bill's payment deadline into the past makes it overdue.
        X("update 批发总表 set 收款期限=#2020-01-01#")
        P.BtnFind.PerformClick() : Fz.Pump(50)
        Assert.That(Col(P, "单据编号").Where(Function(v) v <> "").Count, [Is].EqualTo(1), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Branch_Price_Comparison()
        X("insert into 门店信息(名称,顺序) values('分店一',9)")
        X("insert into 分店价格表(商品编号,门店名称,有效,零售价,零售折扣,会员价) values('S1','总店',true,20,1,20)")
        X("insert into 分店价格表(商品编号,门店名称,有效,零售价,零售折扣,会员价) values('S1','分店一',true,18,1,17)")
        ' The store names are read again, so the new 分店一 appears in the store list.
        Mdl_填充.SysVal_read("门店名称")
        Dim F = FzMain.Click_Open(Of Form)(Item("zhcw_分店价格比较ToolStripMenuItem"))
        Dim C = CType(F.Controls.Find("ChkStoreName", True)(0), CheckedListBox)
        C.SetItemChecked(C.Items.IndexOf("总店"), True)
        C.SetItemChecked(C.Items.IndexOf("分店一"), True)
        Click(F, "BtnFind")
        ' Columns are named as store name, a line break, then field. 分店一's price is 18, and 总店's
        ' stock is the 4 left after the sale.
        Assert.That(Col(F, "分店一" & vbCrLf & "零售价"), [Is].EqualTo({"18"}), String.Join("|", Fz.Msgs))
        Assert.That(Col(F, "总店" & vbCrLf & "库存数"), [Is].EqualTo({"4"}))
    End Sub

    <Test> Public Sub Export_A_Report_Grid_To_Excel()
        Dim Fn = Path.Combine(Fz.DbDir, "out.xls")
        Dim F = Run("zhxs_销售汇总ToolStripMenuItem")
        Dim Seen As New HashSet(Of Form)
        Fz.OnDialog = Sub(D As Form)
                          If Not Seen.Add(D) Then Return
                          If TypeOf D Is frmprndgv Then
                              D.BeginInvoke(New MethodInvoker(Sub()
                                                              ' Quick export is used, and the file dialog that
                                                              ' follows is given Fn.
                                                              CType(D, frmprndgv).Excel快速导出.PerformClick()
                                                              D.Close()
                                                          End Sub))
                          Else
                              D.BeginInvoke(New MethodInvoker(Sub() Pick_File(D, Fn)))
                          End If
                      End Sub
        ' The No declines opening the exported file.
        Fz.Answers.Enqueue(DialogResult.No) '不打开
        Click(F, "BtnPrn")
        Fz.Pump(500)
        Assert.That(File.Exists(Fn), String.Join("|", Fz.Msgs))
        Using S = File.OpenRead(Fn)
            Dim Sh = New NPOI.HSSF.UserModel.HSSFWorkbook(S).GetSheetAt(0)
            ' Every non-empty row's cells are read as text, so the header, product name and amount
            ' can be found wherever they fall.
            Dim Cells = Enumerable.Range(0, Sh.LastRowNum + 1).Select(Function(r) Sh.GetRow(r)).Where(Function(r) r IsNot Nothing).SelectMany(Function(r) r.Cells).Select(Function(c) c.ToString).ToList
            Assert.That(Cells, Does.Contain("销售金额").And.Contain("商品S1").And.Contain("20"))
        End Using
    End Sub

    <Test> Public Sub Stock_Summary_Opening_From_Closing_Without_Movements()
        X("insert into 新商品信息(商品编号,商品名称,进货价,批发价,零售价,成本单价,使用,数量) values('S2','商品S2',10,20,20,10,1,7)")
        ' The closing date is five days before this month's first day, so it counts as the last
        ' closing before the report period.
        Dim D = Get_CurMonth_First_DateAndTime().AddDays(-5)
        X("insert into 结帐表_日期(结帐日期,发生时间,工号) values ('" & D.ToString(OC_format_DateTime) & "','" & D.ToString(OC_format_DateTime) & "','001')")
        ' S2 closed at 7 units and has no movements since, so its opening balance must be 7.
        X("insert into 结帐表_商品 (结帐日期,商品编号,仓库,结余数量,结余金额) values ('" & D.ToString(OC_format_DateTime) & "','S2','总仓',7,70)")
        Dim F = Run("zhkc_库存汇总ToolStripMenuItem")
        Dim Row = Grid(F).Rows.Cast(Of DataGridViewRow).First(Function(r) "S2".Equals(r.Cells("商品编号").Value))
        ' An empty opening value is read as 0, which fails against 7.
        Assert.That(Convert.ToDecimal(If(IsDBNull(Row.Cells("上期结存数量").Value), 0, Row.Cells("上期结存数量").Value)), [Is].EqualTo(7), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Store_Operations_Counts_A_Bill_At_Midnight()
        ' The bill is moved to 00:00 on this month's first day, the earliest moment of the month.
        X("update 批发总表 set 日期='" & New Date(Now.Year, Now.Month, 1).ToString(OC_format_DateTime) & "'")
        Dim F = Run("zhcw_店铺运营情况ToolStripMenuItem")
        Assert.That(Col(F, "销售金额"), Does.Contain("20"), String.Join("|", Fz.Msgs))
    End Sub
End Class
