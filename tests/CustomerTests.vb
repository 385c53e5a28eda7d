Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg

''' <summary>Modal windows a test fills in: each handler runs once, on the first modal form of its type.</summary>
Friend NotInheritable Class T4
    ''' <summary>
    ''' Pending handlers in the order they were registered, each keyed by the form type it waits
    ''' for. The typed action is wrapped in a cast so that one list can hold handlers for different
    ''' form types. Run removes a handler once it is used, so each handler answers exactly one
    ''' window.
    ''' </summary>
    Private Shared Hs As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>
    ''' Register the handler before the click that opens the modal window. A handler can also
    ''' register another handler from inside itself, as the category-rename test does. Fz.OnDialog
    ''' is pointed back at Run on every registration.
    ''' </summary>
    Public Shared Sub Dlg(Of T As Form)(ByVal Act As Action(Of T))
        Hs.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) Act(CType(f, T))))
        Fz.OnDialog = AddressOf Run
    End Sub
    ''' <summary>
    ''' Called from both SetUp and TearDown. A handler that one test never used is dropped, so it
    ''' cannot answer a window in the next test.
    ''' </summary>
    Public Shared Sub Reset()
        Hs.Clear() : Done.Clear()
        Fz.OnDialog = AddressOf Run
    End Sub
    ''' <summary>
    ''' Forms already passed to Run. A second call for the same form returns at once, so no form is
    ''' answered or closed twice.
    ''' </summary>
    Private Shared Done As New HashSet(Of Form)
    ''' <summary>
    ''' The first pending handler whose type fits wins. IsInstanceOfType also matches forms derived
    ''' from the handler's type. If two Dlg(Of frmkh) handlers are pending, the first frmkh window
    ''' gets the first one and the next frmkh window gets the second.
    ''' </summary>
    Private Shared Sub Run(ByVal F As Form)
        If Done.Contains(F) Then Exit Sub
        Done.Add(F)
        For Each H In Hs
            If H.Key.IsInstanceOfType(F) Then
                ' Changing the list during For Each is followed at once by Exit Sub, so the
                ' enumeration never moves on over the changed list.
                Hs.Remove(H)
                Dim A = H.Value
                ' BeginInvoke posts the action to the form's message queue. It therefore runs once
                ' the form's modal loop is running, not inside the call that shows the form. When
                ' the handler closes the form, the test's click returns.
                F.BeginInvoke(Sub() A.Invoke(F))
                Exit Sub
            End If
        Next
        ' A window no test waits for is closed, so the test fails instead of hanging.
        Fz.Msgs.Add("closed:" & F.Name)
        ' The close is posted for the same reason as a handler: the modal loop must be running
        ' before the form can end it.
        F.BeginInvoke(Sub() F.Close())
    End Sub
    ''' <summary>Types V into a grid cell as a user does: edit, then leave the cell.</summary>
    Public Shared Sub SetCell(ByVal G As DataGridView, ByVal Row As Integer, ByVal Col As String, ByVal V As String)
        ' Focus and CurrentCell must be set before BeginEdit, because BeginEdit edits the current
        ' cell, and EditingControl exists only after BeginEdit(True).
        G.Focus()
        G.CurrentCell = G.Rows(Row).Cells(Col)
        G.BeginEdit(True)
        G.EditingControl.Text = V
        ' EndEdit commits the text as leaving the cell would. The pump after it lets the form's
        ' posted reactions run before the caller reads the results.
        G.EndEdit()
        Fz.Pump(30)
    End Sub
    ''' <summary>Picks a category in the combo a document shows over its category cell.</summary>
    Public Shared Sub SetLb(ByVal G As DataGridView, ByVal Frm As Form, ByVal Row As Integer, ByVal Col As String, ByVal V As String)
        ' The combo is read by reflection: first a non-public property cmbLB, then a field _cmbLB.
        ' If neither exists, GetField returns Nothing and the GetValue call throws.
        Dim Fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim P = Frm.GetType.GetProperty("cmbLB", Fl)
        Dim Cmb = CType(If(P IsNot Nothing, P.GetValue(Frm), Frm.GetType.GetField("_cmbLB", Fl).GetValue(Frm)), ComboBox)
        ' Moving to the category cell and pumping comes first, so that the form has placed its
        ' combo over that cell before the combo's Text is set.
        G.Focus()
        G.CurrentCell = G.Rows(Row).Cells(Col)
        Fz.Pump(30)
        Cmb.Text = V
    End Sub
    ''' <summary>
    ''' Reads a single value through Fz.Q. Nothing or DBNull becomes 0, so a sum or amount over no
    ''' matching row compares as 0. CDec lets both counts and money amounts be compared with decimal
    ''' expectations.
    ''' </summary>
    Public Shared Function Num(ByVal Sql As String) As Decimal
        Dim R = Fz.Q(Sql)
        If R Is Nothing OrElse IsDBNull(R) Then Return 0
        Return CDec(R)
    End Function
End Class

''' <summary>Customers and suppliers: records, categories, credit grades, opening balances, labels, import and export.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class CustomerTests
    ''' <summary>
    ''' Every test starts from Fz.Start with no pending dialog handlers.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start() : T4.Reset()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop() : T4.Reset()
    End Sub

    ''' <summary>
    ''' Each T4.Dlg is registered just before the button click that opens frmkh modally. Because the
    ''' click returns only after the handler has closed the window, the asserts that follow see the
    ''' saved data. Fz.Msgs is joined into each failure message to show what the program reported.
    ''' </summary>
    <Test> Public Sub Customer_Record_Add_Change_Delete_And_Links()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.客户信息ToolStripMenuItem)
        T4.Dlg(Of frmkh)(Sub(k)
                          k.Txtbh.Text = "K9001" : k.TxtMc.Text = "张三" : k.TxtDh.Text = "123"
                          k.BtnAdd.PerformClick()
                          k.Close()
                      End Sub)
        F.BtnAdd.PerformClick()
        Assert.That(Fz.Q("select 客户 from 客户信息 where 客户编号='K9001'"), [Is].EqualTo("张三"), String.Join("|", Fz.Msgs))
        ' BtnFind fills the list so that BtnLook opens the only row, K9001. The value in Loaded
        ' proves that the record opened was that one.
        F.BtnFind.PerformClick()
        Dim Loaded = ""
        T4.Dlg(Of frmkh)(Sub(k)
                          Loaded = k.Txtbh.Text
                          k.TxtMc.Text = "李四"
                          k.BtnChg.PerformClick()
                          k.Close()
                      End Sub)
        F.BtnLook.PerformClick()
        Assert.That(Loaded, [Is].EqualTo("K9001"))
        Assert.That(Fz.Q("select 客户 from 客户信息 where 客户编号='K9001'"), [Is].EqualTo("李四"), String.Join("|", Fz.Msgs))
        Dim Sk As frmsk = Nothing, Rep As frmsk_find = Nothing
        ' The receipt form and the receipt report are opened from inside the customer window and
        ' stay open after it closes, so their customer code can be checked afterwards. The Yes
        ' answer is queued before BtnDel asks for confirmation.
        T4.Dlg(Of frmkh)(Sub(k)
                          Sk = FzMain.Click_Open(Of frmsk)(k.收款ToolStripMenuItem)
                          Rep = FzMain.Click_Open(Of frmsk_find)(k.MnuReport_Skd_Find)
                          Fz.Answers.Enqueue(DialogResult.Yes)
                          k.BtnDel.PerformClick()
                          k.Close()
                      End Sub)
        F.BtnLook.PerformClick()
        Assert.That(Sk.Uc_kh1.GetBh, [Is].EqualTo("K9001"))
        Assert.That(Rep.Uc_kh1.GetBh, [Is].EqualTo("K9001"))
        Assert.That(T4.Num("select count(*) from 客户信息 where 客户编号='K9001'"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>
    ''' Adds a customer straight through Class_Kh without any window, with a total amount Je and a
    ''' credit limit Qksx. The test fails if KH_Add returns False.
    ''' </summary>
    Private Sub Kh(ByVal Bh As String, ByVal Je As Decimal, ByVal Qksx As Decimal)
        Dim K As New Class_Kh
        K.Khxx.Khbh = Bh : K.Khxx.Khmc = "客户" & Bh : K.Khxx.Zje = Je : K.Khxx.Qksx = Qksx
        Assert.That(K.KH_Add("增加客户"), [Is].True)
    End Sub

    <Test> Public Sub Find_Customers_Over_Credit_Limit_And_Batch_Change_Category()
        ' K1 owes 1000 against a 500 limit, K2 owes 100 against 500, and K3 has 0 against 0. The
        ' counts of 2 for the over-limit search and 4 for 所有 are what this data gives, and row 0
        ' must be K1.
        Kh("K1", 1000, 500) : Kh("K2", 100, 500) : Kh("K3", 0, 0)
        ' SysVal_read("客户") is called after the insert and before the main window opens, so the
        ' category 批发 can be chosen.
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'批发',1,'客户')") : SysVal_read("客户")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.zhkh_欠款超上限的客户ToolStripMenuItem)
        F.BtnFind.PerformClick()
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        Assert.That(F.DGV.Rows(0).Cells("客户编号").Value.ToString, [Is].EqualTo("K1"))
        F.cmbqk.Text = "所有" : F.BtnFind.PerformClick()
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(4))
        ' Both handlers are registered before the batch-change click. Their order does not matter
        ' because each is matched by form type. Choosing all rows should move all three customers
        ' to 批发.
        T4.Dlg(Of Frmselect_window)(Sub(w) w.btnall.PerformClick())
        T4.Dlg(Of frmselect_lb)(Sub(l)
                                 l.cmblb.Text = "批发"
                                 l.BtnOk.PerformClick()
                             End Sub)
        F.批量更改类别ToolStripMenuItem.PerformClick()
        Assert.That(T4.Num("select count(*) from 客户信息 where 类别='批发'"), [Is].EqualTo(3), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>
    ''' Entering 700 as the supplier's total creates an opening document QCJZ_G9 in 进货总表 with one
    ''' linked 付款单. Changing the total to 300 updates that document. Deleting the supplier removes
    ''' the document too.
    ''' </summary>
    <Test> Public Sub Supplier_Record_With_Opening_Payable()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmgys_Find)(M.录入供应商的期初应付款ToolStripMenuItem)
        T4.Dlg(Of frmgys)(Sub(g)
                           g.Txtbh.Text = "G9" : g.TxtMc.Text = "布厂" : g.txtzje.Text = "700"
                           g.BtnAdd.PerformClick()
                           g.Close()
                       End Sub)
        F.BtnAdd.PerformClick()
        Assert.That(T4.Num("select 总金额 from 供应商信息 where 供应商编号='G9'"), [Is].EqualTo(700), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G9'"), [Is].EqualTo(700))
        Assert.That(T4.Num("select count(*) from 付款单 where 单据类型_单据编号='QCJZ_G9'"), [Is].EqualTo(1))
        F.BtnFind.PerformClick()
        T4.Dlg(Of frmgys)(Sub(g)
                           g.TxtMc.Text = "新布厂" : g.txtzje.Text = "300"
                           g.BtnChg.PerformClick()
                           g.Close()
                       End Sub)
        F.BtnLook.PerformClick()
        Assert.That(Fz.Q("select 供应商 from 供应商信息 where 供应商编号='G9'"), [Is].EqualTo("新布厂"), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G9'"), [Is].EqualTo(300))
        T4.Dlg(Of frmgys)(Sub(g)
                           ' Two Yes answers are queued because deleting this supplier asks twice.
                           Fz.Answers.Enqueue(DialogResult.Yes) : Fz.Answers.Enqueue(DialogResult.Yes)
                           g.BtnDel.PerformClick()
                           g.Close()
                       End Sub)
        F.BtnLook.PerformClick()
        Assert.That(T4.Num("select count(*) from 供应商信息"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select count(*) from 进货总表"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Find_Suppliers_By_Name_And_Delete()
        For Each B In {"G1", "G2"}
            Dim G As New Class_GYS
            G.Gysxx.Gysbh = B : G.Gysxx.Gysmc = "厂" & B
            Assert.That(G.Gys_Add("增加供应商"), [Is].True)
        Next
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmgys_Find)(M.供应商信息ToolStripMenuItem)
        ' Row 0 is the G2 supplier matched by the filter. The delete acts on the current cell's
        ' row, so only G2 goes.
        F.Set_Window_Findsql("[供应商] like '%G2%'", False)
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("供应商编号")
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.BtnDel.PerformClick()
        Assert.That(T4.Num("select count(*) from 供应商信息 where 供应商编号='G2'"), [Is].EqualTo(0), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select count(*) from 供应商信息"), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Customer_Category_Renamed_Follows_To_Customers()
        Fz.Q("insert into 类别 (顺序,类别,类别层次,项目) values (1,'零售',1,'客户')")
        Kh("K1", 0, 0) : Fz.Q("update 客户信息 set 类别='零售'")
        Dim M = FzMain.Main()
        ' frmlb_mc opens only from within frmlb, so its handler is registered inside frmlb's
        ' handler, before BtnChg. The rename from 零售 to 团购 must also reach the customer that uses
        ' the category.
        T4.Dlg(Of frmlb)(Sub(f)
                          T4.Dlg(Of frmlb_mc)(Sub(n)
                                               n.TxtMc.Text = "团购"
                                               n.btnok.PerformClick()
                                           End Sub)
                          f.BtnChg.PerformClick()
                          f.Close()
                      End Sub)
        M.客户类别ToolStripMenuItem.PerformClick()
        Assert.That(T4.Num("select count(*) from 类别 where 项目='客户' and 类别='团购'"), [Is].EqualTo(1), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select 类别 from 客户信息 where 客户编号='K1'"), [Is].EqualTo("团购"))
    End Sub

    ''' <summary>
    ''' The edit is committed by moving CurrentCell to row 1 rather than by EndEdit. The saved name
    ''' has its half-width brackets turned full-width: A(1) becomes A（1）.
    ''' </summary>
    <Test> Public Sub Credit_Grade_Name_Typed_In_The_Grid_Is_Cleaned()
        Dim M = FzMain.Main()
        T4.Dlg(Of Frminfo)(Sub(i)
                            i.DGV.Focus()
                            i.DGV.CurrentCell = i.DGV.Rows(0).Cells("名称")
                            i.DGV.BeginEdit(True)
                            i.DGV.EditingControl.Text = "A(1)"
                            i.DGV.CurrentCell = i.DGV.Rows(1).Cells("名称")
                            Fz.Pump(30)
                            i.BtnSave.PerformClick()
                        End Sub)
        M.信用等级ToolStripMenuItem.PerformClick()
        Assert.That(Fz.Q("select 类别 from 类别 where 项目='信用等级'"), [Is].EqualTo("A（1）"), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>
    ''' The combo items are copied inside the handler, because the window is closed before the
    ''' assert runs.
    ''' </summary>
    <Test> Public Sub Credit_Grade_List_Offered_On_Customer_Record()
        Dim M = FzMain.Main()
        T4.Dlg(Of Frminfo)(Sub(i)
                            T4.SetCell(i.DGV, 0, "名称", "A级")
                            i.BtnSave.PerformClick()
                        End Sub)
        M.信用等级ToolStripMenuItem.PerformClick()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.客户信息ToolStripMenuItem)
        Dim Items As New List(Of String)
        T4.Dlg(Of frmkh)(Sub(k)
                          Items.AddRange(k.cmbxydj.Items.Cast(Of Object).Select(Function(x) x.ToString))
                          k.Close()
                      End Sub)
        F.BtnAdd.PerformClick()
        Assert.That(Items, Does.Contain("A级"), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>
    ''' An opening receivable of 500 must appear three times: as the customer's 总金额, as 应收款 on
    ''' document QCJZ_K9 in 批发总表, and as 单据金额 on the linked 收款单.
    ''' </summary>
    <Test> Public Sub Opening_Customer_Receivable()
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.录入客户的期初应收款ToolStripMenuItem)
        T4.Dlg(Of frmkh)(Sub(k)
                          k.Txtbh.Text = "K9" : k.TxtMc.Text = "王五" : k.txtzje.Text = "500"
                          k.BtnAdd.PerformClick()
                          k.Close()
                      End Sub)
        F.BtnAdd.PerformClick()
        Assert.That(T4.Num("select 总金额 from 客户信息 where 客户编号='K9'"), [Is].EqualTo(500), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应收款 from 批发总表 where 单据编号='QCJZ_K9'"), [Is].EqualTo(500))
        Assert.That(T4.Num("select 单据金额 from 收款单 where 单据类型_单据编号='QCJZ_K9'"), [Is].EqualTo(500))
    End Sub

    ''' <summary>
    ''' The template copy is deleted right after the export so that it does not stay in the runner's
    ''' folder.
    ''' </summary>
    <Test> Public Sub Customers_Exported_To_Mdb_And_Imported_Back()
        Kh("K1", 250, 0)
        ' The export copies the empty template beside the program; under the test runner that is the runner's folder.
        Dim Emp = IO.Path.Combine(Application.StartupPath, "fzdb_emp.mdb")
        IO.File.Copy(IO.Path.Combine(Fz.ExeDir, "fzdb_emp.mdb"), Emp, True)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.客户信息ToolStripMenuItem)
        F.BtnFind.PerformClick()
        T4.Dlg(Of Frmselect_window)(Sub(w) w.btnall.PerformClick())
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.导出为mdb文件ToolStripMenuItem.PerformClick()
        IO.File.Delete(Emp)
        ' Of the matching export files in the output folder, the one written last is taken, so
        ' files left by earlier runs are not picked.
        Dim Out = IO.Directory.GetFiles(Get_Output_Path(), "导出客户信息_*.mdb").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).LastOrDefault
        Assert.That(Out, [Is].Not.Null, String.Join("|", Fz.Msgs))
        ' The receipts, documents and customers are all cleared, so the import must rebuild both
        ' the customer and its opening document QCJZ_K1 of 250.
        Fz.Q("delete from 收款单") : Fz.Q("delete from 批发总表") : Fz.Q("delete from 客户信息")
        T4.Dlg(Of FrmFrom_Select_file)(Sub(s)
                                        s.TxtPath_Filename.Text = Out
                                        s.btnok.PerformClick()
                                    End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.从mdb文件导入ToolStripMenuItem.PerformClick()
        IO.File.Delete(Out)
        Assert.That(Fz.Q("select 客户 from 客户信息 where 客户编号='K1'"), [Is].EqualTo("客户K1"), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应收款 from 批发总表 where 单据编号='QCJZ_K1'"), [Is].EqualTo(250))
    End Sub

    <Test> Public Sub Suppliers_Imported_From_Excel()
        ' A sheet laid out as the import's sample file: the header row from column A.
        Dim Xls = IO.Path.Combine(Fz.DbDir, "gys.xls")
        ' An .xls sheet is written with NPOI's HSSF workbook. Every cell, including the payable
        ' 90, is written as text. Both rows share the category 辅料, which must be created once.
        Dim Book As New NPOI.HSSF.UserModel.HSSFWorkbook
        Dim Sh = Book.CreateSheet()
        Dim Rows = {({"供应商编号", "供应商", "类别", "应付款"}), ({"G7", "纽扣厂", "辅料", "90"}), ({"G8", "拉链厂", "辅料", "0"})}
        For r = 0 To Rows.Length - 1
            Dim Rw = Sh.CreateRow(r)
            For c = 0 To 3
                Rw.CreateCell(c).SetCellValue(Rows(r)(c))
            Next
        Next
        Using Fs As New IO.FileStream(Xls, IO.FileMode.Create)
            Book.Write(Fs)
        End Using
        Dim M = FzMain.Main()
        T4.Dlg(Of FrmFrom_Select_file)(Sub(s)
                                        s.TxtPath_Filename.Text = Xls
                                        s.btnok.PerformClick()
                                    End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.从excel文件导入供应商信息ToolStripMenuItem.PerformClick()
        Assert.That(T4.Num("select count(*) from 供应商信息"), [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G7'"), [Is].EqualTo(90))
        Assert.That(T4.Num("select count(*) from 类别 where 项目='供应商' and 类别='辅料'"), [Is].EqualTo(1))
    End Sub
    ''' <summary>
    ''' Each menu on the supplier window must open its form with G5 already chosen. 退货 opens the
    ''' purchase form as a return.
    ''' </summary>
    <Test> Public Sub Supplier_Record_Purchase_And_Report_Links()
        Dim Gy As New Class_GYS
        Gy.Gysxx.Gysbh = "G5" : Gy.Gysxx.Gysmc = "布厂"
        Assert.That(Gy.Gys_Add("增加供应商"), [Is].True)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmgys_Find)(M.供应商信息ToolStripMenuItem)
        F.BtnFind.PerformClick()
        Dim Jh As Frmjh = Nothing, Th As Frmjh = Nothing, Fk As frmfk = Nothing, Rep As frmreport_gyssp = Nothing, Dt As frmreport_spzhywbb = Nothing
        T4.Dlg(Of frmgys)(Sub(g)
                           Jh = FzMain.Click_Open(Of Frmjh)(g.采购进货ToolStripMenuItem)
                           Th = FzMain.Click_Open(Of Frmjh)(g.退货ToolStripMenuItem)
                           Fk = FzMain.Click_Open(Of frmfk)(g.付款结算ToolStripMenuItem)
                           Rep = FzMain.Click_Open(Of frmreport_gyssp)(g.MnuReport_ghspqd)
                           Dt = FzMain.Click_Open(Of frmreport_spzhywbb)(g.MnuReport_SPDT)
                           g.Close()
                       End Sub)
        F.BtnLook.PerformClick()
        Assert.That(Jh.Uc_Gys1.GetBh, [Is].EqualTo("G5"), String.Join("|", Fz.Msgs))
        Assert.That(Th.Uc_Gys1.GetBh, [Is].EqualTo("G5"))
        Assert.That(Th.TH_Flag, [Is].True, "退货 opens a return")
        Assert.That(Fk.Uc_Gys1.GetBh, [Is].EqualTo("G5"))
        Assert.That(Rep.Uc_Gys1.GetBh, [Is].EqualTo("G5"))
        Assert.That(Dt.Uc_Gys1.GetBh, [Is].EqualTo("G5"))
    End Sub
    <Test> Public Sub Customer_Labels_Printed_For_Found_Customers()
        Kh("K1", 0, 0) : Kh("K2", 0, 0)
        ' FZSALE_PRINT_DIR is set before printing and cleared afterwards, so that later tests
        ' print as usual. The asserts then read every file written to that folder.
        Dim Dir = IO.Path.Combine(Fz.DbDir, "prn")
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Dir)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmkh_Find)(M.客户信息ToolStripMenuItem)
        F.BtnFind.PerformClick()
        T4.Dlg(Of Frmselect_window)(Sub(w) w.btnall.PerformClick())
        T4.Dlg(Of frmprndj)(Sub(P)
                                ' The template beside fzsale.exe, named relative to the runner's folder as the code prefixes it.
                                Dim Rel = New Uri(Application.StartupPath.TrimEnd("/"c) & "/").MakeRelativeUri(New Uri(Fz.ExeDir & "/")).ToString
                                P.cmbprnfilename.Text = Uri.UnescapeDataString(Rel) & P.cmbprnfilename.Text
                                ' The protected OnClick is called directly, which raises Click
                                ' without PerformClick's check that the button can be selected.
                                P.btnpre.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(P.btnpre, {EventArgs.Empty})
                            End Sub)
        F.BtnPrnbq.PerformClick() : Fz.Pump(50)
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        Assert.That(IO.Directory.Exists(Dir), [Is].True, String.Join("|", Fz.Msgs))
        Dim Txt = String.Join(vbLf, IO.Directory.GetFiles(Dir).Select(Function(x) IO.File.ReadAllText(x)))
        Assert.That(Txt, Does.Contain("行数: 2"), Txt)
        Assert.That(Txt, Does.Contain("客户K2"))
    End Sub
    ''' <summary>
    ''' Each supplier is given a total of 40, so after the round trip through the mdb file, QCJZ_G2
    ''' must again show a payable of 40.
    ''' </summary>
    <Test> Public Sub Suppliers_Exported_To_Mdb_And_Imported_Back()
        For Each B In {"G1", "G2"}
            Dim Gy As New Class_GYS
            Gy.Gysxx.Gysbh = B : Gy.Gysxx.Gysmc = "厂" & B : Gy.Gysxx.Zje = 40
            Assert.That(Gy.Gys_Add("增加供应商"), [Is].True)
        Next
        Dim Emp = IO.Path.Combine(Application.StartupPath, "fzdb_emp.mdb")
        IO.File.Copy(IO.Path.Combine(Fz.ExeDir, "fzdb_emp.mdb"), Emp, True)
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of frmgys_Find)(M.供应商信息ToolStripMenuItem)
        F.BtnFind.PerformClick()
        T4.Dlg(Of Frmselect_window)(Sub(w) w.btnall.PerformClick())
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.导出为mdb文件ToolStripMenuItem.PerformClick()
        IO.File.Delete(Emp)
        Dim Out = IO.Directory.GetFiles(Get_Output_Path(), "导出供应商信息_*.mdb").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).LastOrDefault
        Assert.That(Out, [Is].Not.Null, String.Join("|", Fz.Msgs))
        Fz.Q("delete from 付款单") : Fz.Q("delete from 进货总表") : Fz.Q("delete from 供应商信息")
        T4.Dlg(Of FrmFrom_Select_file)(Sub(s)
                                        s.TxtPath_Filename.Text = Out
                                        s.btnok.PerformClick()
                                    End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.从mdb文件导入ToolStripMenuItem.PerformClick()
        IO.File.Delete(Out)
        Assert.That(T4.Num("select count(*) from 供应商信息"), [Is].EqualTo(2), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select 供应商 from 供应商信息 where 供应商编号='G2'"), [Is].EqualTo("厂G2"))
        Assert.That(T4.Num("select 应付款 from 进货总表 where 单据编号='QCJZ_G2'"), [Is].EqualTo(40))
    End Sub
End Class
