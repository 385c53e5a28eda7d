Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg

''' <summary>Receipts, payments, other income, expenses, transfers, settlement methods, closing.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class MoneyTests
    <SetUp> Public Sub SetUp()
        Fz.Start() : T4.Reset()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop() : T4.Reset()
    End Sub

    ''' <summary>A customer owing Je on its opening bill QCJZ_Bh (the program starts in the opening period).</summary>
    Private Sub Kh(ByVal Bh As String, ByVal Je As Decimal)
        Dim K As New Class_Kh
        ' Kh derives the name from the code, so K1 becomes 客户K1, and stores Je as Zje, the amount
        ' the tests later read back as the QCJZ_K1 bill's 应收款. A refused add fails the test with
        ' every collected message joined by '|'.
        K.Khxx.Khbh = Bh : K.Khxx.Khmc = "客户" & Bh : K.Khxx.Zje = Je
        Assert.That(K.KH_Add("增加客户"), [Is].True, String.Join("|", Fz.Msgs))
    End Sub
    ''' <summary>
    ''' Supplier counterpart of Kh: G1 gets the name 供应商G1 and an opening bill QCJZ_G1 of Je, which
    ''' 采购付款 lists as payable.
    ''' </summary>
    Private Sub Gys(ByVal Bh As String, ByVal Je As Decimal)
        Dim G As New Class_GYS
        G.Gysxx.Gysbh = Bh : G.Gysxx.Gysmc = "供应商" & Bh : G.Gysxx.Zje = Je
        Assert.That(G.Gys_Add("增加供应商"), [Is].True, String.Join("|", Fz.Msgs))
    End Sub
    ''' <summary>
    ''' Reads the balance kept on the settlement method's own row. Crj below sums the cash records
    ''' for the same method, and the tests check both so the stored balance and its record trail
    ''' agree.
    ''' </summary>
    Private Function Jsfs(ByVal Mc As String) As Decimal
        Return T4.Num("select 金额 from 结算方式 where 名称='" & Mc & "'")
    End Function
    Private Function Crj(ByVal Mc As String) As Decimal
        Return T4.Num("select sum(金额) from 出入金记录 where 结算方式='" & Mc & "'")
    End Function

    <Test> Public Sub Receive_Customer_Payment_Against_Bill()
        Kh("K1", 1000)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmsk)(M.销售收款ToolStripMenuItem)
        F.Uc_kh1.SetBh("K1") : F.btndisp.PerformClick()
        ' Two rows for the single opening bill. The bill sits in row 0, the row the cells below
        ' edit.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        ' Worked numbers: 1000 owed, 300 received and 10 written off leaves 1000 − 300 − 10 = 690.
        ' Cash rises by only 300, because the write-off brings in no money.
        T4.SetCell(F.DGV, 0, "本次收款", "300")
        T4.SetCell(F.DGV, 0, "本次去零", "10")
        F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        Assert.That(T4.Num("select 已收款 from 批发总表 where 单据编号='QCJZ_K1'"), [Is].EqualTo(300), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应收款 from 批发总表 where 单据编号='QCJZ_K1'"), [Is].EqualTo(690))
        Assert.That(T4.Num("select 收款金额 from 收款单 where 单位类型_单位编号='K1' and 单据类型<>单据类型_单据编号 and 收款金额<>0"), [Is].EqualTo(300))
        ' The customer record keeps what was received and what was written off apart: 300 in 已收款
        ' and 10 in 总去零.
        Assert.That(T4.Num("select 已收款 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(300))
        Assert.That(T4.Num("select 总去零 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(10))
        Assert.That(Jsfs("现金"), [Is].EqualTo(300))
        Assert.That(Crj("现金"), [Is].EqualTo(300))
    End Sub

    <Test> Public Sub Customer_Advance_Then_Listed()
        Kh("K1", 0)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of Frmsk_Ys)(M.销售预收ToolStripMenuItem)
        F.Uc_kh1.SetBh("K1") : F.txtje.Text = "200" : F.cmbjsfs.Text = "微信"
        F.BtnSave.PerformClick()
        Assert.That(T4.Num("select 已预收 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(200), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select sum(收款金额) from 收款单 where 单位类型_单位编号='K1'"), [Is].EqualTo(200))
        Assert.That(Jsfs("微信"), [Is].EqualTo(200))
        Assert.That(Crj("微信"), [Is].EqualTo(200))
        Dim L = FzMain.Click_Open(Of frmsk_find)(M.zhcx_收款单ToolStripMenuItem)
        L.BtnFind.PerformClick()
        Assert.That(L.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        Assert.That(L.DGV.Rows(0).Cells("单位编号").Value.ToString, [Is].EqualTo("K1"))
    End Sub

    <Test> Public Sub Advance_Is_Used_Before_Cash()
        Kh("K1", 1000)
        Dim M = FzMain.Main()
        Dim Y = FzMain.Click_Open(Of Frmsk_Ys)(M.销售预收ToolStripMenuItem)
        ' The 500 cash advance raises 已预收 and the cash balance before any bill is touched, so the
        ' receipt that follows finds the advance waiting.
        Y.Uc_kh1.SetBh("K1") : Y.txtje.Text = "500" : Y.cmbjsfs.Text = "现金" : Y.BtnSave.PerformClick()
        Dim F = FzMain.Click_Open(Of frmsk)(M.销售收款ToolStripMenuItem)
        F.Uc_kh1.SetBh("K1") : F.btndisp.PerformClick()
        T4.SetCell(F.DGV, 0, "本次收款", "800")
        F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        ' 500 of the 800 comes from the advance: only 300 new cash, advance used up, 200 still owed.
        Assert.That(Jsfs("现金"), [Is].EqualTo(800), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 已预收 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(0))
        ' Outstanding is 总金额 less 已收款, 已预收 and 总去零: 1000 − 800 − 0 − 0 = 200. That matches the 200
        ' left on QCJZ_K1.
        Assert.That(T4.Num("select 总金额-已收款-已预收-总去零 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(200))
        Assert.That(T4.Num("select 应收款 from 批发总表 where 单据编号='QCJZ_K1'"), [Is].EqualTo(200))
    End Sub

    <Test> Public Sub Pay_Supplier_Against_Bill()
        Gys("G1", 800)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmfk)(M.采购付款ToolStripMenuItem)
        F.Uc_Gys1.SetBh("G1") : F.btndisp.PerformClick()
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        T4.SetCell(F.DGV, 0, "本次付款", "250")
        F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        ' 800 − 250 = 550 stays payable. Money paid out makes both the cash balance and its record
        ' sum negative, −250 from a start of 0.
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G1'"), [Is].EqualTo(550), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 已付款 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(250))
        Assert.That(T4.Num("select sum(付款金额) from 付款单 where 单位类型_单位编号='G1'"), [Is].EqualTo(250))
        Assert.That(Jsfs("现金"), [Is].EqualTo(-250))
        Assert.That(Crj("现金"), [Is].EqualTo(-250))
    End Sub

    ''' <summary>The 费用支出 row of the list has '' as 收款期限, a date column in 批发总表's rows.</summary>
    <Test> Public Sub Receipt_Takes_Opening_Bill_And_Unpaid_Expense()
        Kh("K1", 1000)
        ' The category row is written and SysVal_read called before the main window opens, so 运费
        ' already exists when the expense form is created.
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'运费',1,'费用')") : SysVal_read("费用")
        Dim M = FzMain.Main()
        Dim E = FzMain.Click_Open(Of frmfyzc)(M.费用支出ToolStripMenuItem)
        E.Optdwtype_kh.Checked = True : E.Uc_kh1.SetBh("K1")
        T4.SetLb(E.DGV, E, 0, "费用类别", "运费")
        T4.SetCell(E.DGV, 0, "金额", "45")
        E.cmbjsfs.Text = "现金"
        Fz.Answers.Enqueue(DialogResult.Yes) : Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.No)
        E.BtnSave.PerformClick()
        ' Before the receipt, the expense stands against K1 with all 45 still unpaid.
        Assert.That(T4.Num("select 应付款 from 费用支出 where 单位类型_单位编号='K1'"), [Is].EqualTo(45), String.Join("|", Fz.Msgs))
        Dim F = FzMain.Click_Open(Of frmsk)(M.销售收款ToolStripMenuItem)
        F.Uc_kh1.SetBh("K1") : F.btndisp.PerformClick()
        ' Three rows: one for the opening bill, one for the unpaid expense, plus one more.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(3), String.Join("|", Fz.Msgs))
        ' Row order is not assumed. The opening bill is found by its number, and 1 − R is the
        ' other of the first two rows, the expense.
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("单据编号").Value = "QCJZ_K1").Index
        T4.SetCell(F.DGV, R, "本次收款", "300")
        T4.SetCell(F.DGV, R, "本次去零", "10")
        T4.SetCell(F.DGV, 1 - R, "本次收款", "45")
        F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        ' 690 = 1000 − 300 − 10 as before. The 45 goes to the expense alone, whose 应付款 drops to 0,
        ' while the bill's figure is unaffected by it.
        Assert.That(T4.Num("select 应收款 from 批发总表 where 单据编号='QCJZ_K1'"), [Is].EqualTo(690), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应付款 from 费用支出 where 单位类型_单位编号='K1'"), [Is].EqualTo(0))
        Assert.That(T4.Num("select count(*) from 收款单明细 where 业务类型='费用支出' and 本次收款=45 and 收款期限=''"), [Is].EqualTo(1))
    End Sub

    ''' <summary>The 其它收入 row of the list has '' as 收款期限, a date column (付款期限) in 进货总表's rows.</summary>
    <Test> Public Sub Payment_Takes_Opening_Bill_And_Unpaid_Other_Income()
        Gys("G1", 800)
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'租金',1,'收入')") : SysVal_read("收入")
        Dim M = FzMain.Main()
        Dim E = FzMain.Click_Open(Of frmqtsr)(M.其它收入ToolStripMenuItem)
        E.Optdwtype_gys.Checked = True : E.Uc_Gys1.SetBh("G1")
        T4.SetLb(E.DGV, E, 0, "收入类别", "租金")
        T4.SetCell(E.DGV, 0, "金额", "70")
        E.cmbjsfs.Text = "现金"
        Fz.Answers.Enqueue(DialogResult.Yes) : Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.No)
        E.BtnSave.PerformClick()
        ' Before the payment, the other income stands against G1 with all 70 still owed.
        Assert.That(T4.Num("select 应收款 from 其它收入 where 单位类型_单位编号='G1'"), [Is].EqualTo(70), String.Join("|", Fz.Msgs))
        Dim F = FzMain.Click_Open(Of frmfk)(M.采购付款ToolStripMenuItem)
        F.Uc_Gys1.SetBh("G1") : F.btndisp.PerformClick()
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(3), String.Join("|", Fz.Msgs))
        ' As in the receipt test, the opening bill is found by number and 1 − R picks the other
        ' income row.
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("单据编号").Value = "QCJZ_G1").Index
        T4.SetCell(F.DGV, R, "本次付款", "250")
        T4.SetCell(F.DGV, 1 - R, "本次付款", "70")
        F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        ' 800 − 250 = 550 stays on the bill, and the 70 clears the other income to 0. No write-off
        ' cell is used on this side.
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G1'"), [Is].EqualTo(550), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应收款 from 其它收入 where 单位类型_单位编号='G1'"), [Is].EqualTo(0))
        Assert.That(T4.Num("select count(*) from 付款单明细 where 业务类型='其它收入' and 本次付款=70 and 付款期限=''"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Prepay_Supplier_Then_Listed()
        Gys("G1", 0)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of Frmfk_yf)(M.采购预付ToolStripMenuItem)
        F.Uc_Gys1.SetBh("G1") : F.txtje.Text = "120" : F.cmbjsfs.Text = "现金"
        F.BtnSave.PerformClick()
        ' Prepaying 120 raises 已预付 by that amount and takes 120 out of cash, both in the method's
        ' balance and in its records.
        Assert.That(T4.Num("select 已预付 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(120), String.Join("|", Fz.Msgs))
        Assert.That(Jsfs("现金"), [Is].EqualTo(-120))
        Assert.That(Crj("现金"), [Is].EqualTo(-120))
        Dim L = FzMain.Click_Open(Of Frmfk_find)(M.zhcx_付款单ToolStripMenuItem)
        L.BtnFind.PerformClick()
        Assert.That(L.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Other_Income_Keeps_Entry_Rows_On_Print_Failure_Then_Of_Company_Deleted_Restores_Balance()
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'租金',1,'收入')") : SysVal_read("收入")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmqtsr)(M.其它收入ToolStripMenuItem)
        Dim N = F.DGV.Rows.Count
        ' Printing to a report file that does not exist must end in a 打印失败！ message. It must leave
        ' the grid's row count unchanged, so the entry can still be filled in and saved
        ' afterwards.
        F.Prn_Dj("", True, IO.Path.Combine(Fz.DbDir, "none.frx"))
        Assert.That(Fz.Msgs.Last, Does.StartWith("打印失败！"))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(N))
        ' The income is booked to 公司 rather than to a customer or supplier, so only the category,
        ' the amount of 66 and the cash method are filled in.
        F.Optdwtype_gs.Checked = True
        T4.SetLb(F.DGV, F, 0, "收入类别", "租金")
        T4.SetCell(F.DGV, 0, "金额", "66")
        F.cmbjsfs.Text = "现金"
        Fz.Answers.Enqueue(DialogResult.Yes) : Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.No)
        F.BtnSave.PerformClick()
        Assert.That(T4.Num("select 金额 from 其它收入 where 收入类别='租金'"), [Is].EqualTo(66), String.Join("|", Fz.Msgs))
        Assert.That(Jsfs("现金"), [Is].EqualTo(66))
        Dim L = FzMain.Click_Open(Of frmqtsr_find)(M.zhcx_其它收入ToolStripMenuItem)
        L.BtnFind.PerformClick()
        L.DGV.CurrentCell = L.DGV.Rows(0).Cells("单据编号")
        Fz.Answers.Enqueue(DialogResult.Yes)
        L.BtnDel.PerformClick()
        ' Deleting the bill takes its cash record away rather than adding a reversing one. The
        ' record count returns to 0 along with the cash balance.
        Assert.That(T4.Num("select count(*) from 其它收入"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(Jsfs("现金"), [Is].EqualTo(0))
        Assert.That(T4.Num("select count(*) from 出入金记录"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Expense_Keeps_Entry_Rows_On_Print_Failure_Then_With_Customer_Deleted()
        Kh("K1", 0)
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'运费',1,'费用')") : SysVal_read("费用")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmfyzc)(M.费用支出ToolStripMenuItem)
        Dim N = F.DGV.Rows.Count
        F.Prn_Dj("", True, IO.Path.Combine(Fz.DbDir, "none.frx"))
        Assert.That(Fz.Msgs.Last, Does.StartWith("打印失败！"))
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(N))
        F.Optdwtype_kh.Checked = True
        F.Uc_kh1.SetBh("K1")
        T4.SetLb(F.DGV, F, 0, "费用类别", "运费")
        T4.SetCell(F.DGV, 0, "金额", "40")
        ' txtyfje is set to the full 40, where the earlier expense test left it alone and 45
        ' unpaid. The customer's 已收款 of 40 and the one 收款单 below follow from this.
        F.txtyfje.Text = "40"
        F.cmbjsfs.Text = "现金"
        Fz.Answers.Enqueue(DialogResult.Yes) : Fz.Answers.Enqueue(DialogResult.OK) : Fz.Answers.Enqueue(DialogResult.No)
        F.BtnSave.PerformClick()
        Assert.That(T4.Num("select 金额 from 费用支出 where 单位类型_单位编号='K1'"), [Is].EqualTo(40), String.Join("|", Fz.Msgs))
        ' An expense charged to a customer raises what the customer owes, and the amount paid at
        ' once comes back from the customer as a receipt into the settlement method.
        Assert.That(T4.Num("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(40))
        Assert.That(T4.Num("select 已收款 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(40))
        Assert.That(T4.Num("select count(*) from 收款单 where 单位类型_单位编号='K1'"), [Is].EqualTo(1))
        Assert.That(Jsfs("现金"), [Is].EqualTo(40))
        Dim L = FzMain.Click_Open(Of frmfyzc_find)(M.zhcx_费用支出ToolStripMenuItem)
        L.BtnFind.PerformClick()
        L.DGV.CurrentCell = L.DGV.Rows(0).Cells("单据编号")
        Fz.Answers.Enqueue(DialogResult.Yes)
        L.BtnDel.PerformClick()
        ' Deleting the expense also removes the receipt it created and undoes the customer's
        ' total. 收款单, cash and 总金额 all return to 0.
        Assert.That(T4.Num("select count(*) from 费用支出"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select count(*) from 收款单"), [Is].EqualTo(0))
        Assert.That(Jsfs("现金"), [Is].EqualTo(0))
        Assert.That(T4.Num("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Transfer_Between_Accounts_After_Refusing_Zero()
        Dim M = FzMain.Main()
        Dim Z = FzMain.Click_Open(Of frmzz)(M.转帐ToolStripMenuItem)
        Z.cmbjsfs_sou.Text = "现金" : Z.cmbjsfs_dsg.Text = "微信" : Z.txtzzje.Text = "0"
        Fz.Answers.Enqueue(DialogResult.Yes)
        Z.btnok.PerformClick()
        Assert.That(Fz.Msgs, Does.Contain("转帐金额录入有误！"))
        Assert.That(T4.Num("select count(*) from 出入金记录"), [Is].EqualTo(0))
        Fz.Answers.Clear()
        ' The same form is reused for the valid try. 50 moves 现金 from 0 to −50 and 微信 to +50, with
        ' one cash record for each side, two in all.
        Z.txtzzje.Text = "50"
        Fz.Answers.Enqueue(DialogResult.Yes)
        Z.btnok.PerformClick()
        Assert.That(Jsfs("现金"), [Is].EqualTo(-50), String.Join("|", Fz.Msgs))
        Assert.That(Jsfs("微信"), [Is].EqualTo(50))
        Assert.That(T4.Num("select count(*) from 出入金记录"), [Is].EqualTo(2))
    End Sub

    <Test> Public Sub Transfer_Failing_On_Incoming_Entry_Changes_Neither_Account()
        ' The target account's record refuses writes, as one locked by another user would.
        Fz.Q("create trigger 锁定微信 before update on 结算方式 when old.名称='微信' begin select raise(abort,'记录已锁定'); end")
        Dim M = FzMain.Main()
        Dim Z = FzMain.Click_Open(Of frmzz)(M.转帐ToolStripMenuItem)
        Z.cmbjsfs_sou.Text = "现金" : Z.cmbjsfs_dsg.Text = "微信" : Z.txtzzje.Text = "50"
        Fz.Answers.Enqueue(DialogResult.Yes)
        Z.btnok.PerformClick()
        ' Only 微信's row refuses the update, yet 现金 must stay at 0 with no record left. The
        ' outgoing half may not persist without the incoming one, and no 转帐成功 message may appear.
        Assert.That(Jsfs("现金"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select count(*) from 出入金记录"), [Is].EqualTo(0))
        Assert.That(Fz.Msgs, Has.None.Contains("转帐成功"))
    End Sub

    <Test> Public Sub Settlement_Methods_Opening_Balance_And_Default()
        ' The opening period as the program reads it at start (期初建帐 missing counts as 1).
        Fz.Q("insert into 新系统设置 (参数名,值) values ('期初建帐','1')")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmjsfs)(M.结算方式ToolStripMenuItem)
        ' Rows are found by name because their order in the grid is not fixed. In the opening
        ' period the 金额 cell takes an opening balance.
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "现金").Index
        T4.SetCell(F.DGV, R, "金额", "1000")
        ' The row whose name is empty is the grid's blank entry row. Naming it 银行 adds a new
        ' method on save, checked by the count of 1 below.
        Dim N = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "").Index
        T4.SetCell(F.DGV, N, "名称", "银行")
        F.BtnSave.PerformClick()
        ' The opening balance of 1000 is stored on the method's row and also written as a cash
        ' record, so Crj sums to the same 1000.
        Assert.That(Jsfs("现金"), [Is].EqualTo(1000), String.Join("|", Fz.Msgs))
        Assert.That(Crj("现金"), [Is].EqualTo(1000))
        Assert.That(T4.Num("select count(*) from 结算方式 where 名称='银行'"), [Is].EqualTo(1))
        ' The dialog's actions are given before the button that shows it is clicked: choose 银行 as
        ' the wholesale default and save.
        T4.Dlg(Of Frmlb_jsfs_set_default)(Sub(d)
                                           d.cmbjsfs_pf.Text = "银行"
                                           d.BtnSave.PerformClick()
                                       End Sub)
        F.BtnSet_Default_jsfs.PerformClick()
        ' The choice lands under 默认的批发结算方式, and a 批发销售 form opened afterwards starts with 银行
        ' selected.
        Assert.That(CNsys.GetOneData("select 值 from 新系统信息 where 参数名='默认的批发结算方式'"), [Is].EqualTo("银行"), String.Join("|", Fz.Msgs))
        Dim S = FzMain.Click_Open(Of frmpf)(M.批发销售ToolStripMenuItem1)
        Assert.That(S.cmbjsfs.Text, [Is].EqualTo("银行"))
    End Sub

    <Test> Public Sub Opening_Balance_Save_Failing_Keeps_Old_Balance()
        Fz.Q("insert into 新系统设置 (参数名,值) values ('期初建帐','1')")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmjsfs)(M.结算方式ToolStripMenuItem)
        ' The first save sets the cash opening balance to 1000, which the failing second save must
        ' not disturb.
        T4.SetCell(F.DGV, F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "现金").Index, "金额", "1000")
        F.BtnSave.PerformClick()
        ' The cash records then refuse new rows, as a table locked by another user would.
        Fz.Q("create trigger 锁定出入金 before insert on 出入金记录 begin select raise(abort,'表已锁定'); end")
        Fz.Msgs.Clear()
        T4.SetCell(F.DGV, F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "现金").Index, "金额", "2000")
        F.BtnSave.PerformClick()
        ' The second save tries 2000, but its new cash record is refused. Both the method's
        ' balance and the record sum must stay at 1000, and no 信息已保存 message may appear.
        Assert.That(Jsfs("现金"), [Is].EqualTo(1000), String.Join("|", Fz.Msgs))
        Assert.That(Crj("现金"), [Is].EqualTo(1000))
        Assert.That(Fz.Msgs, Has.None.Contains("信息已保存"))
    End Sub

    <Test> Public Sub Swapped_Settlement_Method_Names_Keep_Their_Records()
        Fz.Q("insert into 结算方式 (顺序,名称,金额) values (20,'甲',0)")
        Fz.Q("insert into 结算方式 (顺序,名称,金额) values (21,'乙',0)")
        ' Before the swap, 甲 owns a cash record of 10 and 乙 one of 20.
        Fz.Q("insert into 出入金记录 (结算方式,金额,日期) values ('甲',10,'2026-01-01 00:00:00')")
        Fz.Q("insert into 出入金记录 (结算方式,金额,日期) values ('乙',20,'2026-01-01 00:00:00')")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmjsfs)(M.结算方式ToolStripMenuItem)
        Dim A = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "甲").Index
        Dim B = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "乙").Index
        ' Swapping the two names in one save must carry each row's records with it. The row first
        ' called 甲 becomes 乙 and keeps its 10, so 乙 sums to 10 and 甲 to 20.
        T4.SetCell(F.DGV, A, "名称", "乙")
        T4.SetCell(F.DGV, B, "名称", "甲")
        F.BtnSave.PerformClick()
        Assert.That(Crj("乙"), [Is].EqualTo(10), String.Join("|", Fz.Msgs))
        Assert.That(Crj("甲"), [Is].EqualTo(20))
    End Sub

    <Test> Public Sub Income_Category_Added()
        Dim M = FzMain.Main()
        ' Two nested dialogs: the category list adds one item of the same level through the
        ' name-entry dialog, typed as 利息, then closes. The menu item below opens the list.
        T4.Dlg(Of frmlb)(Sub(f)
                          T4.Dlg(Of frmlb_mc)(Sub(n)
                                               n.TxtMc.Text = "利息"
                                               n.btnok.PerformClick()
                                           End Sub)
                          f.BtnAdd_Same.PerformClick()
                          f.Close()
                      End Sub)
        M.收入类别ToolStripMenuItem.PerformClick()
        Assert.That(T4.Num("select count(*) from 类别 where 项目='收入' and 类别='利息'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Document_Note_Saved()
        Dim M = FzMain.Main()
        T4.Dlg(Of Frminfo)(Sub(f)
                            T4.SetCell(f.DGV, 0, "名称", "月结")
                            f.BtnSave.PerformClick()
                        End Sub)
        M.业务单据的备注ToolStripMenuItem.PerformClick()
        ' A document note is stored as a 类别 row whose 项目 is 业务单据的备注.
        Assert.That(T4.Num("select count(*) from 类别 where 项目='业务单据的备注' and 类别='月结'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Month_End_Closing_Refuses_Older_Documents_And_Is_Undone()
        Kh("K1", 0)
        Dim M = FzMain.Main()
        ' The opening period is ended first. Closing_Refused_In_Opening_Period shows closing being
        ' refused while it lasts.
        M.结束期初ToolStripMenuItem.PerformClick()
        Dim F = FzMain.Click_Open(Of frmjz)(M.结帐ToolStripMenuItem)
        ' Closing the current month covers today, so an advance saved today falls inside a closed
        ' period.
        F.NudYear.Value = Today.Year : F.NudMonth.Value = Today.Month
        F.BtnJz.PerformClick()
        Assert.That(T4.Num("select count(*) from 结帐表_日期"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Dim Y = FzMain.Click_Open(Of Frmsk_Ys)(M.销售预收ToolStripMenuItem)
        Y.Uc_kh1.SetBh("K1") : Y.txtje.Text = "10" : Y.cmbjsfs.Text = "现金"
        Y.BtnSave.PerformClick()
        ' The advance is refused with an 已经结帐 message and writes no 收款单.
        Assert.That(T4.Num("select count(*) from 收款单"), [Is].EqualTo(0))
        Assert.That(Fz.Msgs, Has.Some.Contains("已经结帐"))
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Deleting the closing row reopens the period. The same advance form, unchanged, then
        ' saves and writes one 收款单.
        F.BtnDel.PerformClick()
        Assert.That(T4.Num("select count(*) from 结帐表_日期"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Y.BtnSave.PerformClick()
        Assert.That(T4.Num("select count(*) from 收款单"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Closing_Refused_In_Opening_Period()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmjz)(M.结帐ToolStripMenuItem)
        ' Without 结束期初 the program is still in the opening period. Closing writes no 结帐表_日期 row
        ' and reports 期初建帐状态.
        F.BtnJz.PerformClick()
        Assert.That(T4.Num("select count(*) from 结帐表_日期"), [Is].EqualTo(0))
        Assert.That(Fz.Msgs, Has.Some.Contains("期初建帐状态"))
    End Sub
End Class
