Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>Purchase, wholesale and stock documents run from frmmain: saving, numbering, review, void, find and print.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class DocumentTests
    Private M As frmmain

    <SetUp> Public Sub SetUp()
        Fz.Start()
        ' A Yes is queued before END_QCJZ(False) and the queue is cleared right after it, so an
        ' answer that call left unused cannot be taken by a later step of the test.
        Fz.Answers.Enqueue(DialogResult.Yes) '结束期初
        WindowsApplication1.MyProg.Mdl_公共子程序.END_QCJZ(False)
        Fz.Answers.Clear()
        ' The main window is built only after the END_QCJZ step. Every test then opens its bills
        ' through the menu items of this one instance.
        M = FzMain.Main()
        ' The shared partners are customer K1 and supplier G1. Bill sets them by number, and the
        ' balance assertions read 总金额 from these rows.
        X("insert into 客户信息(客户编号,客户) values('K1','客户一')")
        X("insert into 供应商信息(供应商编号,供应商) values('G1','供应商一')")
        ' S1 has 进货价 10 and 批发价 20. A one-unit receipt is then worth 10 and a one-unit wholesale
        ' bill 20, which is where the expected balances of 10, 20, -10 and -20 come from.
        Sp("S1", 10, 20)
        ' Every test starts in formal-save mode. Tests that need a pending bill set SaveAs to "N"
        ' before calling Bill.
        SaveAs = "Y"
        ' Dlg is installed last, so none of the setup steps above run with it.
        Fz.OnDialog = AddressOf Dlg
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

#Region "helpers"
    ''' <summary>"Y" formal, "N" pending, "C" cancel, for Frmdjsavetype_select.</summary>
    Private SaveAs As String
    ''' <summary>
    ''' Keeps Dlg from scheduling a second action for a window it has already handled, even when it
    ''' is called again for that same form.
    ''' </summary>
    Private Done As New HashSet(Of Form)
    ''' <summary>
    ''' Holds -1 until the operation-history window has been seen. View_Copy_Change_Note_And_Print
    ''' expects a value above 0, so a window that never opened (-1) and an empty history (0) both
    ''' fail.
    ''' </summary>
    Private HistRows As Integer = -1
    ''' <summary>Answers the program's own dialogs; a click runs after the timer tick returns, once per window.</summary>
    Private Sub Dlg(ByVal F As Form)
        If Done.Contains(F) Then Return
        Done.Add(F)
        Dim A As Action = Nothing
        If TypeOf F Is Frmdjsavetype_select Then
            Dim S = CType(F, Frmdjsavetype_select)
            ' Only "Y" and "N" pick a save button (BtnZsd, BtnYdd). Any other value, "C" included,
            ' presses Btncancel.
            A = Sub() If SaveAs = "Y" Then S.BtnZsd.PerformClick() Else If SaveAs = "N" Then S.BtnYdd.PerformClick() Else S.Btncancel.PerformClick()
        ElseIf TypeOf F Is frminput_samp_sp_proc Then
            A = Sub() CType(F, frminput_samp_sp_proc).BtnSlAdd.PerformClick()
        ElseIf TypeOf F Is Frmdjsh Then
            A = Sub()
                    ' A Yes is queued before BtnSh. Btnclose is pressed only if the window is
                    ' still undisposed and visible after the review, so no click goes to a form
                    ' that is already gone.
                    Fz.Answers.Enqueue(DialogResult.Yes)
                    CType(F, Frmdjsh).BtnSh.PerformClick()
                    If Not F.IsDisposed AndAlso F.Visible Then CType(F, Frmdjsh).Btnclose.PerformClick()
                End Sub
        ElseIf TypeOf F Is frminput_chg_bz Then
            A = Sub()
                    ' This text is what View_Copy_Change_Note_And_Print later expects to read back
                    ' from 单据备注 in 批发总表.
                    CType(F, frminput_chg_bz).cmbdjbz.Text = "改后备注"
                    CType(F, frminput_chg_bz).BtnOK.PerformClick()
                End Sub
        ElseIf TypeOf F Is frmkcpd_cls_pd_flag Then
            A = Sub()
                    ' A Yes is queued before BtnCLs. The warehouse is set to 总仓 first, so the
                    ' flags cleared are those of the warehouse the count tests stock. The window
                    ' is then closed by hand.
                    Fz.Answers.Enqueue(DialogResult.Yes)
                    CType(F, frmkcpd_cls_pd_flag).cmbck.Text = "总仓"
                    CType(F, frmkcpd_cls_pd_flag).BtnCLs.PerformClick()
                    F.Close()
                End Sub
        ElseIf TypeOf F Is FrmLook_dj_operation_history Then
            ' The row count is read at once, while the history grid is filled, and stored for the
            ' test to assert. Only the Close is deferred.
            HistRows = CType(F, FrmLook_dj_operation_history).DGV.Rows.Count
            A = Sub() F.Close()
        ElseIf TypeOf F Is frmselect_sp Then
            A = Sub()
                    ' Quantity "2" and the state "未盘点过的商品" are set before BtnFind.
                    ' Stock_Count_Imports_Products_By_Filter therefore expects S1 to be counted as
                    ' 2, replacing the stock of 5.
                    CType(F, frmselect_sp).txtsl.Text = "2"
                    CType(F, frmselect_sp).cmbpdstate.Text = "未盘点过的商品"
                    Fz.Answers.Enqueue(DialogResult.Yes)
                    CType(F, frmselect_sp).BtnFind.PerformClick()
                    If Not F.IsDisposed AndAlso F.Visible Then F.Close()
                End Sub
        ElseIf TypeOf F Is Frmprndj_mult Then
            A = Sub()
                    Dim P = CType(F, Frmprndj_mult)
                    ' The choice is wholesale formal bills, all rows, printer "柜台打印机".
                    ' Batch_Print_Reaches_Typed_Printer looks for 柜台打印机.txt in the print folder,
                    ' so the printer name becomes the file name.
                    P.cmbdjlx.SelectedItem = YwDj_Type.Pf_zsd
                    P.chkall.Checked = True
                    P.CmbPrinter.Text = "柜台打印机"
                    Fz.Answers.Enqueue(DialogResult.Yes)
                    P.btnprn.PerformClick()
                    F.Close()
                End Sub
        ElseIf TypeOf F Is frmprndj Then
            A = Sub()
                    ' Only btnpre is pressed on the single-bill print window. The window is not
                    ' closed here.
                    CType(F, frmprndj).btnpre.PerformClick()
                End Sub
        Else
            ' Any other window is logged as "[type name] title" and then cancelled and closed. The
            ' log gives Msg() something to show when an assertion fails, and
            ' Count_Flag_Window_Lists_Counted_Products checks it for "[frmDoc_Find]".
            Fz.Msgs.Add("[" & F.GetType.Name & "] " & F.Text)
            A = Sub()
                    F.DialogResult = DialogResult.Cancel : F.Close()
                End Sub
        End If
        ' BeginInvoke queues A on the window's own thread instead of running it inside Dlg. By the
        ' time A runs the form may already be closed, which is why several actions check
        ' IsDisposed and Visible first.
        F.BeginInvoke(A)
    End Sub
    Private Shared Sub X(ByVal Sql As String)
        CNmain.RunSql(Sql)
    End Sub
    ''' <summary>
    ''' Reads one scalar as a Decimal, turning Nothing or DBNull into 0. For example, sum(数量) over a
    ''' product with no stock rows reads as 0 rather than failing in CDec.
    ''' </summary>
    Private Shared Function N(ByVal Sql As String) As Decimal
        Dim V = Fz.Q(Sql)
        If V Is Nothing OrElse IsDBNull(V) Then Return 0
        Return CDec(V)
    End Function
    ''' <summary>A product with one colour/size and its mnemonic code = its number.</summary>
    Private Shared Sub Sp(ByVal Bh As String, ByVal Jj As Decimal, ByVal Pfj As Decimal)
        ' The product gets 零售价 equal to 批发价 and 成本单价 equal to 进货价, with the single colour 红 and
        ' size M. The numbers are joined straight into the SQL text.
        X("insert into 新商品信息(商品编号,商品名称,颜色,尺码,进货价,批发价,零售价,成本单价,使用) values('" & Bh & "','商品" & Bh & "','红','M'," & Jj & "," & Pfj & "," & Pfj & "," & Jj & ",1)")
        ' The 助记码 row maps the product number to 红/M, so typing the bare number in TxtSpbh
        ' resolves to that one colour and size.
        X("insert into spyscmzjm(助记码,商品编号,颜色,尺码) values('" & Bh & "','" & Bh & "','红','M')")
    End Sub
    Private Shared Sub Key(ByVal C As Control, ByVal K As Keys)
        ' OnKeyDown is Protected, so it is called by reflection to raise KeyDown as a real key
        ' press would, without focusing the control. The lookup uses the control's own type and
        ' finds the inherited method or its override.
        C.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, New Object() {New KeyEventArgs(K)})
        Fz.Pump(50)
    End Sub
    ''' <summary>Types product codes (each one line of quantity 1) into a document's TxtSpbh.</summary>
    Private Shared Sub Input(ByVal F As Form, ByVal ParamArray Codes() As String)
        ' The search covers nested containers. Indexing (0) throws if the window has no TxtSpbh,
        ' so every form passed in must contain one.
        Dim T = CType(F.Controls.Find("TxtSpbh", True)(0), TextBox)
        For Each C In Codes
            ' Each code is typed and entered on its own, so repeated codes give repeated lines.
            ' For example, "S1","S1" receives 2 units in
            ' Purchase_Receipt_Moves_Stock_Average_Cost_And_Supplier.
            T.Text = C : Key(T, Keys.Enter)
        Next
    End Sub
    Private Shared Sub Click(ByVal F As Form, ByVal Name As String)
        ' Throws if no control of that name exists or if it is not a Button. The pump afterwards
        ' lets the work started by the click run before the caller asserts.
        CType(F.Controls.Find(Name, True)(0), Button).PerformClick()
        Fz.Pump(100)
    End Sub
    Private Shared Function Kcsl(ByVal Spbh As String, Optional ByVal Ck As String = "总仓") As Decimal
        ' Sums 数量 over every colour and size row of one product in one warehouse, 总仓 by default.
        ' It returns 0 through N when the product has no rows there.
        Return N("select sum(数量) from spyscmb where 商品编号='" & Spbh & "' and 仓库='" & Ck & "'")
    End Function
#End Region
    ''' <summary>Opens a new bill from the menu item, picks the partner, types the codes and saves it.</summary>
    Private Function Bill(Of T As Form)(ByVal Item As ToolStripItem, ByVal Dw As String, ByVal ParamArray Codes() As String) As T
        ' The not-null assertion carries the collected messages, so a window that failed to open
        ' shows what the program reported instead.
        Dim F = FzMain.Click_Open(Of T)(Item)
        Assert.That(F, [Is].Not.Null, "window " & GetType(T).Name & " " & Msg())
        ' The partner control depends on the type: Frmjh uses the supplier box, while frmpf and
        ' frmkcdb use the customer box. Other forms get no partner, which is why the stock-count,
        ' loss and surplus tests pass "". CObj is needed because a generic T cannot be cast
        ' straight to a concrete form type.
        If TypeOf F Is Frmjh Then CType(CObj(F), Frmjh).Uc_Gys1.SetBh(Dw)
        If TypeOf F Is frmpf Then CType(CObj(F), frmpf).Uc_kh1.SetBh(Dw)
        If TypeOf F Is frmkcdb Then CType(CObj(F), frmkcdb).Uc_kh1.SetBh(Dw)
        Dim Ck = F.Controls.Find("cmbck", True)
        ' 总仓 is filled only when the warehouse box is empty, so any default the window chose
        ' itself is kept.
        If Ck.Length > 0 AndAlso Ck(0).Text = "" Then Ck(0).Text = "总仓"
        Input(F, Codes)
        ' Saving happens right after typing. Which dialogs follow and how they are answered
        ' depends on SaveAs through Dlg.
        Click(F, "BtnSave")
        Return F
    End Function
    Private Shared Sub Stock(ByVal Spbh As String, ByVal Sl As Decimal, ByVal Cbdj As Decimal)
        ' Inserts one 总仓 stock row for 红/M and sets the product's 数量 and 成本单价 to match. For
        ' example, Stock("S1",2,5) is 2 units at cost 5, the basis of the 7.5 average in the
        ' receipt test.
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','" & Spbh & "','红','M'," & Sl & ")")
        X("update 新商品信息 set 数量=" & Sl & ",成本单价=" & Cbdj & " where 商品编号='" & Spbh & "'")
    End Sub
    Private Shared Function Msg() As String
        Return String.Join("|", Fz.Msgs)
    End Function
    ''' <summary>A template beside fzsale.exe, named relative to the runner's StartupPath (the code prefixes it).</summary>
    Private Shared Function Frx(ByVal Name As String) As String
        ' Both paths end in "/" so MakeRelativeUri treats them as folders. A StartupPath of
        ' C:\t\bin and an ExeDir of C:\t\app give "../app/". UnescapeDataString turns the
        ' %-escapes back into characters, so the name appended after it stays readable.
        Dim Rel = New Uri(Application.StartupPath.TrimEnd("/"c) & "/").MakeRelativeUri(New Uri(Fz.ExeDir & "/")).ToString
        Return Uri.UnescapeDataString(Rel) & Name
    End Function
    ''' <summary>Selects the first row of a find window's grid.</summary>
    Private Shared Sub Pick(ByVal F As Form)
        Dim G = CType(F.Controls.Find("DGV", True)(0), DataGridView)
        Assert.That(G.Rows.Count, [Is].GreaterThan(0), "find grid empty: " & Msg())
        ' The current cell must be a visible cell, so the first visible one in row 0 is chosen.
        ' The row is also selected, so row 0 counts as chosen through either the current cell or
        ' the selection.
        G.CurrentCell = G.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        G.Rows(0).Selected = True
    End Sub

    ''' <summary>Opens a find window from its menu item, queries, and returns the number of listed rows.</summary>
    Private Shared Function Found(Of T As Form)(ByVal Item As ToolStripItem) As Integer
        Dim F = FzMain.Click_Open(Of T)(Item)
        Assert.That(F, [Is].Not.Null, GetType(T).Name)
        Click(F, "BtnFind")
        ' Counts only real rows with a non-empty 单据编号. Concatenating with "" turns DBNull or
        ' Nothing into "", so blank rows and the new-row placeholder are left out.
        Return CType(F.Controls.Find("DGV", True)(0), DataGridView).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow AndAlso "" & r.Cells("单据编号").Value <> "")
    End Function

    <Test> Public Sub Purchase_Receipt_Moves_Stock_Average_Cost_And_Supplier()
        ' Before the receipt, S1 has 2 units at cost 5. The receipt adds 2 units at 10, giving 4
        ' units and the averaged 成本单价 asserted below.
        Stock("S1", 2, 5)
        Bill(Of Frmjh)(M.采购进货ToolStripMenuItem1, "G1", "S1", "S1")
        Assert.That(N("select count(*) from 进货总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(4))
        Assert.That(N("select 数量 from 新商品信息 where 商品编号='S1'"), [Is].EqualTo(4))
        Assert.That(N("select 成本单价 from 新商品信息 where 商品编号='S1'"), [Is].EqualTo(7.5D)) '(2*5+2*10)/4
        ' The movement table holds only the receipt's 2 units, not 4, because Stock writes spyscmb
        ' and 新商品信息 but not 库存动态表.
        Assert.That(N("select sum(数量) from 库存动态表 where 商品编号='S1'"), [Is].EqualTo(2))
        ' The supplier's 总金额 rises by the receipt amount: 2 × 10 = 20.
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(20))
    End Sub

    <Test> Public Sub Purchase_Return_Takes_Stock_Out_And_Lowers_Supplier()
        Stock("S1", 5, 10)
        Bill(Of Frmjh)(M.采购退货ToolStripMenuItem, "G1", "S1")
        Assert.That(N("select count(*) from 进货总表"), [Is].EqualTo(1), Msg())
        ' One unit returned from 5 leaves 4, and the supplier's 总金额 falls by 1 × 10 to -10.
        Assert.That(Kcsl("S1"), [Is].EqualTo(4))
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(-10))
    End Sub

    <Test> Public Sub Purchase_Price_Adjustment_Moves_Only_Money()
        Stock("S1", 5, 10)
        Bill(Of Frmjh)(M.采购差价调整单ToolStripMenuItem, "G1", "S1")
        Assert.That(N("select count(*) from 进货总表"), [Is].EqualTo(1), Msg())
        ' A price adjustment leaves stock at 5. Only a non-zero supplier total is asserted, since
        ' the adjusted amount is not fixed by this test.
        Assert.That(Kcsl("S1"), [Is].EqualTo(5))
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].Not.EqualTo(0))
    End Sub

    <Test> Public Sub Wholesale_Bill_Moves_Stock_And_Customer()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(4))
        Assert.That(N("select 数量 from 新商品信息 where 商品编号='S1'"), [Is].EqualTo(4))
        ' The sale is recorded as a movement of -1, and 总金额 for K1 rises by 1 × 批发价 20.
        Assert.That(N("select sum(数量) from 库存动态表 where 商品编号='S1'"), [Is].EqualTo(-1))
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(20))
    End Sub

    <Test> Public Sub Stock_Column_Of_A_Product_With_Several_Colours()
        ' S1 now has three stock rows: 总仓 红 3, 总仓 蓝 5 and 分仓 红 4. The 蓝 row exists only here;
        ' SetUp's product has 红 alone.
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','红','M',3)")
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','S1','蓝','M',5)")
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('分仓','S1','红','M',4)")
        ' the query a bill runs for a product entered without colour and size
        Dim Ds As DataSet = Nothing
        CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR(YwDj_Type.Pf_zsd, "S1", "", "", "=", "总仓", ""), Ds)
        Assert.That(Ds.Tables(0).Rows.Count, [Is].EqualTo(1))
        ' With the warehouse 总仓 and no colour or size, one row comes back holding 3 + 5 = 8, both
        ' colours of that warehouse.
        Assert.That(CDec(Ds.Tables(0).Rows(0)("当前仓库库存")), [Is].EqualTo(8D))
        Ds = Nothing
        CNmain.RunSql(Mdl_业务单据表格.filed_SP_Get_SQLSTR("", "S1", "", "", "=", "", ""), Ds)
        Assert.That(Ds.Tables(0).Rows.Count, [Is].EqualTo(1))
        ' With an empty document type and warehouse, the single row holds 3 + 5 + 4 = 12, stock
        ' from both warehouses.
        Assert.That(CDec(Ds.Tables(0).Rows(0)("当前仓库库存")), [Is].EqualTo(12D))
    End Sub

    <Test> Public Sub Wholesale_Return_Brings_Stock_Back()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发退货ToolStripMenuItem1, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(1), Msg())
        ' A wholesale return adds the unit back (5 to 6) and lowers K1's 总金额 by 20 to -20.
        Assert.That(Kcsl("S1"), [Is].EqualTo(6))
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(-20))
    End Sub

    <Test> Public Sub Sales_Price_Adjustment_Moves_Only_Money()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.销售差价调整单ToolStripMenuItem, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(5))
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].Not.EqualTo(0))
    End Sub

    <Test> Public Sub Bills_Are_Numbered_Per_Day_In_Sequence()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim D = Now.ToString("yyyyMMdd")
        ' Numbers are "PF", today's yyyyMMdd and a four-digit sequence. The second bill of the day
        ' follows as 0002.
        Assert.That(CStr(Fz.Q("select min(单据编号) from 批发总表")), [Is].EqualTo("PF" & D & "0001"), Msg())
        Assert.That(CStr(Fz.Q("select max(单据编号) from 批发总表")), [Is].EqualTo("PF" & D & "0002"))
    End Sub

    <Test> Public Sub Negative_Stock_Refused_When_Policy_Forbids()
        ' No Stock call here, so S1 has nothing on hand and the sale would go negative. With this
        ' setting at 3 the save must be refused, 批发总表 stays empty, and the message must contain
        ' 库存不足.
        LOA_Int_xskcbztx = 3
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(0))
        Assert.That(Msg(), Does.Contain("库存不足"))
    End Sub

    <Test> Public Sub Save_Before_Closing_Date_Refused()
        ' The 结帐日期 is one day ahead, so a bill saved now falls on or before the closing date. It
        ' must be refused with a message containing 已经结帐.
        X("insert into 结帐表_日期(结帐日期) values(###" & Now.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss") & "###)")
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(0))
        Assert.That(Msg(), Does.Contain("已经结帐"))
    End Sub

    <Test> Public Sub Pending_Bill_Moves_Nothing_Until_Reviewed()
        Stock("S1", 5, 10)
        ' "N" makes Dlg press BtnYdd, so the bill goes to 批发待审核单总表 and neither stock nor K1's
        ' balance moves until review.
        SaveAs = "N"
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(N("select count(*) from 批发待审核单总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(5))
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(0))
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        ' optdjtype_ydd lists pending bills. Row 0 is the one pending bill saved above, and
        ' BtnDjsh reviews it through Dlg's Frmdjsh branch.
        F.optdjtype_ydd.Checked = True : Fz.Pump()
        Pick(F)
        F.BtnDjsh.PerformClick() : Fz.Pump()
        ' After review the bill has moved from the pending table to 批发总表, and only now do stock (5
        ' to 4) and K1's balance (0 to 20) change.
        Assert.That(N("select count(*) from 批发待审核单总表"), [Is].EqualTo(0), Msg())
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(1))
        Assert.That(Kcsl("S1"), [Is].EqualTo(4))
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(20))
    End Sub

    <Test> Public Sub Delete_Pending_Bill()
        SaveAs = "N"
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.optdjtype_ydd.Checked = True : Fz.Pump()
        Pick(F)
        ' A Yes is queued before the delete. Both the pending header and its 明细 rows must be gone
        ' afterwards.
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndelydd.PerformClick() : Fz.Pump()
        Assert.That(N("select count(*) from 批发待审核单总表"), [Is].EqualTo(0), Msg())
        Assert.That(N("select count(*) from 批发待审核单明细表"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Void_And_Unvoid_Reverse_Stock_And_Balance()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump()
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Voiding reverses the sale, so stock returns to 5 and K1 to 0. Row 0 is picked again
        ' before the un-void.
        F.btndj_zf.PerformClick() : Fz.Pump()
        Assert.That(Kcsl("S1"), [Is].EqualTo(5), Msg())
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(0))
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        ' Un-voiding applies the bill again, so stock returns to 4 and K1 to 20.
        F.btndj_cxzf.PerformClick() : Fz.Pump()
        Assert.That(Kcsl("S1"), [Is].EqualTo(4), Msg())
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(20))
    End Sub

    <Test> Public Sub View_Copy_Change_Note_And_Print()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim Djbh = CStr(Fz.Q("select 单据编号 from 批发总表"))
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump()
        Pick(F)
        ' btnchgbz opens the note window, which Dlg fills with "改后备注" and confirms.
        F.btnchgbz.PerformClick() : Fz.Pump()
        Assert.That(CStr(Fz.Q("select 单据备注 from 批发总表")), [Is].EqualTo("改后备注"), Msg())
        Pick(F)
        ' btnlook opens the saved bill in a frmpf window. It must show the same number and its
        ' single line.
        Dim V = FzMain.Click_Open(Of frmpf)(F.btnlook)
        Assert.That(V.Txtdjbh.Text, [Is].EqualTo(Djbh))
        Assert.That(V.DGV.Rows.Count, [Is].EqualTo(1))
        ' The history window is handled by Dlg, which stores its row count in HistRows.
        V.查看本单的操作记录ToolStripMenuItem.PerformClick() : Fz.Pump()
        Assert.That(HistRows, [Is].GreaterThan(0), "操作记录 " & Msg())
        Dim Dir = IO.Path.Combine(Fz.DbDir, "prn")
        ' FZSALE_PRINT_DIR is set to a folder under Fz.DbDir. It is cleared again after printing
        ' because environment variables are process-wide and would reach later tests.
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Dir)
        LOC_Str_PrnFile_pf = Frx("打印格式_批发单_A4_210x297.frx")
        V.BtnPrn.PerformClick() : Fz.Pump()
        ' The text of every file in the print folder is joined, so the assertion does not depend
        ' on the file name the print used.
        Dim Txt = String.Join(vbLf, IO.Directory.GetFiles(Dir).Select(Function(x) IO.File.ReadAllText(x)))
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        Assert.That(Txt, Does.Contain(Djbh).And.Contains("S1"), Msg())
        Pick(F)
        ' btncopydj opens a new frmpf filled from the picked bill. The customer is set again
        ' before saving, and saving the copy makes two bills.
        Dim C = FzMain.Click_Open(Of frmpf)(F.btncopydj)
        Assert.That(C.DGV.Rows.Count, [Is].EqualTo(1))
        C.Uc_kh1.SetBh("K1")
        Click(C, "BtnSave")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(2), Msg())
    End Sub

    <Test> Public Sub Find_Review_And_Void_Purchase_Bills()
        SaveAs = "N"
        ' The receipt is saved pending, so S1 stays at 0. Reviewing it moves stock to 1, and
        ' voiding the formal bill brings stock and G1's total back to 0.
        Bill(Of Frmjh)(M.采购进货ToolStripMenuItem1, "G1", "S1")
        Assert.That(N("select count(*) from 进货待审核单总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(0))
        Dim F = FzMain.Click_Open(Of Frmjh_Find)(M.zhcx_进货单ToolStripMenuItem)
        F.optdjtype_ydd.Checked = True : Fz.Pump()
        Pick(F)
        F.BtnDjsh.PerformClick() : Fz.Pump()
        Assert.That(N("select count(*) from 进货总表"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(1))
        ' The find window switches to formal bills, since the reviewed receipt is no longer in the
        ' pending list.
        F.optdjtype_zsd.Checked = True : Fz.Pump()
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndj_zf.PerformClick() : Fz.Pump()
        Assert.That(Kcsl("S1"), [Is].EqualTo(0), Msg())
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Stock_Count_Sets_Counted_Quantity()
        Stock("S1", 5, 10)
        ' Three entries of S1 count it as 3, and the saved count replaces the stock of 5 with 3
        ' instead of adding to it. The product is flagged once in 盘点过商品清单.
        Bill(Of frmkcpd)(M.库存盘点ToolStripMenuItem, "", "S1", "S1", "S1")
        Assert.That(N("select count(*) from 盘点单"), [Is].GreaterThan(0), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(3))
        Assert.That(N("select count(*) from 盘点过商品清单 where 商品编号='S1'"), [Is].EqualTo(1))
        Assert.That(Found(Of FrmKcpd_Find)(M.zhcx_盘点单ToolStripMenuItem), [Is].EqualTo(1))
        Dim F = FzMain.Click_Open(Of frmkcpd)(M.库存盘点ToolStripMenuItem)
        ' This menu item opens frmkcpd_cls_pd_flag, which Dlg handles for 总仓, clearing every flag.
        F.清除商品的盘点标记ToolStripMenuItem.PerformClick() : Fz.Pump()
        Assert.That(N("select count(*) from 盘点过商品清单"), [Is].EqualTo(0), Msg())
    End Sub

    <Test> Public Sub Transfer_Moves_Between_Warehouses()
        Stock("S1", 5, 10)
        ' The transfer window is opened directly rather than through Bill, since it takes two
        ' warehouse boxes and no partner.
        Dim F = FzMain.Click_Open(Of frmkczc)(M.库存转仓ToolStripMenuItem)
        F.cmbckout.Text = "总仓" : F.cmbckin.Text = "分仓"
        Input(F, "S1")
        Click(F, "BtnSave")
        ' One unit moves from 总仓 (5 to 4) to 分仓 (0 to 1).
        Assert.That(Kcsl("S1"), [Is].EqualTo(4), Msg())
        Assert.That(Kcsl("S1", "分仓"), [Is].EqualTo(1))
        Dim Z = FzMain.Click_Open(Of frmkczc_find)(M.zhcx_转仓单ToolStripMenuItem)
        Z.cmbckin.Text = "分仓" '调入仓库 defaults to the purchase warehouse
        Click(Z, "BtnFind")
        ' The found transfer must be numbered with the ZC prefix.
        Assert.That(CStr(Z.DGV.Rows(0).Cells("单据编号").Value), Does.StartWith("ZC"))
    End Sub

    <Test> Public Sub Loss_And_Surplus()
        Stock("S1", 5, 10)
        ' The loss bill takes 2 units (5 to 3), and the surplus bill then adds 1 (3 to 4). The
        ' find windows must each list exactly one bill.
        Bill(Of frmkcbs)(M.库存报损ToolStripMenuItem, "", "S1", "S1")
        Assert.That(Kcsl("S1"), [Is].EqualTo(3), Msg())
        Bill(Of frmkcby)(M.库存报溢ToolStripMenuItem, "", "S1")
        Assert.That(Kcsl("S1"), [Is].EqualTo(4), Msg())
        Assert.That(N("select count(*) from 报损单"), [Is].GreaterThan(0))
        Assert.That(Found(Of frmkcbs_Find)(M.zhcx_报损单ToolStripMenuItem), [Is].EqualTo(1))
        Assert.That(Found(Of frmkcby_Find)(M.zhcx_报溢单ToolStripMenuItem), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Allocation_Out_To_Customer()
        Stock("S1", 5, 10)
        Dim F = FzMain.Click_Open(Of frmkcdb)(M.调拨单ToolStripMenuItem)
        F.Uc_kh1.SetBh("K1")
        ' The 调出 direction sends stock out of 总仓 to the customer, so 5 becomes 4.
        F.CmbDrDc.Text = "调出" : F.cmbck.Text = "总仓"
        Input(F, "S1")
        Click(F, "BtnSave")
        Assert.That(Kcsl("S1"), [Is].EqualTo(4), Msg())
        Assert.That(Found(Of frmkcdb_find)(M.zhcx_调拨单ToolStripMenuItem), [Is].EqualTo(1))
    End Sub

    <Test> Public Sub Transfer_Print_Failing_After_Save_Keeps_It_Saved_Once()
        Stock("S1", 5, 10)
        LOC_Str_PrnFile_zc = "无此模板.frx" 'printing throws after the commit
        Dim F = FzMain.Click_Open(Of frmkczc)(M.库存转仓ToolStripMenuItem)
        F.cmbckout.Text = "总仓" : F.cmbckin.Text = "分仓"
        Input(F, "S1")
        ' The two answers are queued in the order the save and print prompts come: OK, then Yes.
        Fz.Answers.Enqueue(DialogResult.OK) '保存操作完成
        Fz.Answers.Enqueue(DialogResult.Yes) '打印
        Click(F, "BtnSave")
        Assert.That(N("select count(*) from 转仓单"), [Is].EqualTo(1), Msg())
        Assert.That(Kcsl("S1", "分仓"), [Is].EqualTo(1))
        Assert.That(Msg(), Does.Not.Contain("单据保存失败"))
        ' The grid is empty, so the form was reset after the committed save even though printing
        ' failed. The bill also exists exactly once and no save-failure message appears.
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(0), "saved bill left in the form: " & Msg())
    End Sub

    <Test> Public Sub Count_Flag_Window_Lists_Counted_Products()
        ' The window is built but never shown. The menu item still runs, and the window it opens
        ' is expected in the log as "[frmDoc_Find]" through Dlg's fallback branch.
        Dim F As New frmkcpd_cls_pd_flag
        F.查看仓库里盘点过的商品ToolStripMenuItem.PerformClick() : Fz.Pump()
        F.Dispose()
        Assert.That(Msg(), Does.Contain("[frmDoc_Find]"))
    End Sub

    <Test> Public Sub Enter_In_Pick_Mode_Summary_View_Is_Refused()
        Stock("S1", 5, 10)
        Bill(Of frmkcpd)(M.库存盘点ToolStripMenuItem, "", "S1")
        Dim F As New FrmKcpd_Find
        ' The single-pick state is set before Show, then the summary display (Optdispmode_tj) is
        ' chosen. Enter on a summary row must be refused with a 商品汇总方式 message and leave
        ' DialogResult at None.
        F.Set_Window_Work_State("单选")
        F.Show() : Fz.Pump()
        F.Optdispmode_tj.Checked = True : Fz.Pump()
        Click(F, "BtnFind")
        Pick(F)
        Key(F.DGV, Keys.Enter)
        Assert.That(Msg(), Does.Contain("商品汇总方式"))
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.None))
    End Sub

    <Test> Public Sub Numbering_Settings_Change_Next_Bill_Number()
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.btndjbh.PerformClick() : Fz.Pump()
        ' The numbering editor is hosted inside panset after btndjbh, so it is found there by type
        ' rather than opened as a window.
        Dim Y = S.panset.Controls.OfType(Of frmset_ywdjbh).First
        Dim Dt = CType(Y.DGV.DataSource, DataTable)
        Dim R = Dt.Select("单据类型='批发单'")(0)
        ' The 批发单 rule is changed to prefix XS, 3 digits, current number 7. The next bill gets
        ' "XS" + yyyyMMdd + "007", so the stored current number is used as the next one as it
        ' stands.
        R("前缀") = "XS" : R("流水号位数") = 3 : R("当前流水号") = 7
        Y.Btnsave.PerformClick() : Fz.Pump()
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(CStr(Fz.Q("select 单据编号 from 批发总表")), [Is].EqualTo("XS" & Now.ToString("yyyyMMdd") & "007"), Msg())
    End Sub

    <Test> Public Sub Stock_Count_Imports_Products_By_Filter()
        Stock("S1", 5, 10)
        Dim F = FzMain.Click_Open(Of frmkcpd)(M.库存盘点ToolStripMenuItem)
        F.cmbck.Text = "总仓"
        ' Bulk import runs frmselect_sp through Dlg, which asks for quantity 2 of uncounted
        ' products. The single row S1 is listed, and saving sets its stock from 5 to 2.
        F.批量导入商品ToolStripMenuItem.PerformClick() : Fz.Pump()
        Assert.That(F.DGV.Rows.Count, [Is].EqualTo(1), Msg())
        Click(F, "BtnSave")
        Assert.That(Kcsl("S1"), [Is].EqualTo(2), Msg())
    End Sub

    <Test> Public Sub Stock_Count_Selection_Of_All_And_Of_Uncounted_Products()
        Stock("S1", 5, 10)
        Dim S As New frmselect_sp(YwDj_Type.Pd_zsd, "总仓")
        S.Show()
        S.txtsl.Text = "1"
        S.cmbpdstate.Text = "所有商品"
        ' Find_sp is called directly on the shown window. Rec_num is 0 for the one matching
        ' product here and -1 once nothing matches, as the two assertions show.
        S.Find_sp()
        Assert.That(S.Rec_num, [Is].EqualTo(0), "stock never counted belongs to all products")
        ' Flagging S1 as counted in 总仓 leaves no uncounted product for the second search.
        X("insert into 盘点过商品清单(商品编号,颜色,尺码,仓库) values('S1','红','M','总仓')")
        S.cmbpdstate.Text = "未盘点过的商品"
        S.Find_sp()
        Assert.That(S.Rec_num, [Is].EqualTo(-1), "nothing is left uncounted")
        S.Dispose()
    End Sub

    <Test> Public Sub Batch_Print_Reaches_Typed_Printer()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim Dir = IO.Path.Combine(Fz.DbDir, "prn")
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Dir)
        LOC_Str_PrnFile_pf = Frx("打印格式_批发单_A4_210x297.frx")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        ' btnprn_mult opens Frmprndj_mult, which Dlg fills. The output must name both saved bills,
        ' and the log must report 2 bills printed.
        F.btnprn_mult.PerformClick() : Fz.Pump()
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        Dim Fn = IO.Path.Combine(Dir, "柜台打印机.txt")
        Assert.That(IO.File.Exists(Fn), [Is].True, Msg())
        Dim Txt = IO.File.ReadAllText(Fn)
        Assert.That(Txt, Does.Contain(CStr(Fz.Q("select min(单据编号) from 批发总表"))).And.Contains(CStr(Fz.Q("select max(单据编号) from 批发总表"))))
        Assert.That(Msg(), Does.Contain("已打印 2 张单据"))
    End Sub

    ''' <summary>Presses a key on a bill window and returns the bill window it opens.</summary>
    Private Shared Function KeyOpen(ByVal F As frmpf, ByVal K As Keys) As frmpf
        ' Open forms are listed before the key press. The first new frmpf after it is returned, or
        ' Nothing when the key opened none.
        Dim Before = Application.OpenForms.Cast(Of Form).ToList
        Key(F, K) : Fz.Pump(100)
        Return Application.OpenForms.Cast(Of Form).Where(Function(x) Not Before.Contains(x)).OfType(Of frmpf).FirstOrDefault
    End Function

    <Test> Public Sub Previous_And_Next_Bill_With_F10_F11()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        ' F is the window that has just saved the second bill, 0002, with two lines.
        Dim F = Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1", "S1")
        Dim D = "PF" & Now.ToString("yyyyMMdd")
        ' F10 from the window that saved 0002 opens 0002 itself. F10 again from there opens 0001,
        ' the bill with one line.
        Dim P2 = KeyOpen(F, Keys.F10)
        Assert.That(P2, [Is].Not.Null, Msg())
        Assert.That(P2.Txtdjbh.Text, [Is].EqualTo(D & "0002"))
        Dim P1 = KeyOpen(P2, Keys.F10)
        Assert.That(P1.Txtdjbh.Text, [Is].EqualTo(D & "0001"), Msg())
        Assert.That(P1.DGV.Rows.Count, [Is].EqualTo(1))
        Assert.That(KeyOpen(P1, Keys.F11).Txtdjbh.Text, [Is].EqualTo(D & "0002"), Msg())
        ' The log is cleared so the last assertion sees only what the failed F10 from the first
        ' bill reported.
        Fz.Msgs.Clear()
        Assert.That(KeyOpen(P1, Keys.F10), [Is].Null)
        Assert.That(Msg(), Does.Contain("没能找到上一张单据"))
    End Sub

    <Test> Public Sub Numbering_Per_Machine()
        X("delete from 单据编号定义 where 单据类型='批发单'")
        ' The rule has prefix PF, the machine number in the middle, 3 digits and current number 1,
        ' with no date part.
        X("insert into 单据编号定义(单据类型,前缀,中间,流水号位数,当前流水号) values('批发单','PF','机器编号',3,1)")
        OC_Curr_jqbh = "07"
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        OC_Curr_jqbh = "08"
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Assert.That(CStr(Fz.Q("select min(单据编号) from 批发总表")), [Is].EqualTo("PF07001"), Msg())
        ' The sequence is shared across machines: machine 07 gets PF07001 and machine 08 then gets
        ' PF08002. The bill also stores 机器编号 08.
        Assert.That(CStr(Fz.Q("select max(单据编号) from 批发总表")), [Is].EqualTo("PF08002"))
        Assert.That(CStr(Fz.Q("select 机器编号 from 批发总表 where 单据编号='PF08002'")), [Is].EqualTo("08"))
    End Sub

    <Test> Public Sub Remembered_Customer_Price_Used_In_Next_Bill()
        Stock("S1", 5, 10)
        LOA_Str_JgType_Pf = "记忆价格"
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        ' In 记忆价格 mode the first sale stores its price 20 for K1 and S1 in wj批发单价.
        Assert.That(N("select 单价 from wj批发单价 where 客户编号='K1' and 商品编号='S1'"), [Is].EqualTo(20), Msg())
        X("update wj批发单价 set 单价=15 where 客户编号='K1'")
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        ' After the stored price is changed to 15, the next bill uses it, so its 合计金额 is 15 and
        ' K1's total is 20 + 15 = 35.
        Assert.That(N("select 合计金额 from 批发总表 where 单据编号=(select max(单据编号) from 批发总表)"), [Is].EqualTo(15), Msg())
        Assert.That(N("select 总金额 from 客户信息 where 客户编号='K1'"), [Is].EqualTo(35))
    End Sub

    <Test> Public Sub Remembered_Supplier_Price_Used_In_Next_Receipt()
        LOA_Str_JgType_Jh = "记忆价格"
        Bill(Of Frmjh)(M.采购进货ToolStripMenuItem1, "G1", "S1")
        Assert.That(N("select 单价 from wj进货单价 where 供应商编号='G1' and 商品编号='S1'"), [Is].EqualTo(10), Msg())
        X("update wj进货单价 set 单价=8 where 供应商编号='G1'")
        Bill(Of Frmjh)(M.采购进货ToolStripMenuItem1, "G1", "S1")
        ' The first receipt stores 10, which is then changed to 8. The supplier total is 10 + 8 =
        ' 18.
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(18), Msg())
    End Sub

    <Test> Public Sub Void_And_Unvoid_Purchase_Price_Adjustment_Without_Stock()
        Bill(Of Frmjh)(M.采购差价调整单ToolStripMenuItem, "G1", "S1")
        Assert.That(N("select count(*) from 进货总表"), [Is].EqualTo(1), Msg())
        ' The setting is raised only after saving. Voiding and un-voiding a price adjustment must
        ' then still work with S1 at 0, since the adjustment moves no stock.
        LOA_Int_xskcbztx = 3
        Dim F = FzMain.Click_Open(Of Frmjh_Find)(M.zhcx_进货单ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump()
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndj_zf.PerformClick() : Fz.Pump()
        ' Only the 作废 field changes, from "作废" back to "有效", and stock stays at 0.
        Assert.That(CStr(Fz.Q("select 作废 from 进货总表")), [Is].EqualTo("作废"), Msg())
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndj_cxzf.PerformClick() : Fz.Pump()
        Assert.That(CStr(Fz.Q("select 作废 from 进货总表")), [Is].EqualTo("有效"), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Void_Sales_Price_Adjustment_Without_Stock()
        Bill(Of frmpf)(M.销售差价调整单ToolStripMenuItem, "K1", "S1")
        Assert.That(N("select count(*) from 批发总表"), [Is].EqualTo(1), Msg())
        LOA_Int_xskcbztx = 3
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump()
        Pick(F)
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.btndj_zf.PerformClick() : Fz.Pump()
        Assert.That(CStr(Fz.Q("select 作废 from 批发总表")), [Is].EqualTo("作废"), Msg())
        Assert.That(Kcsl("S1"), [Is].EqualTo(0))
    End Sub

    <Test> Public Sub Product_Summary_Of_Sales_Only()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        ' With chkzt_TH cleared and the per-product display chosen, S1 must appear in exactly one
        ' row.
        F.chkzt_TH.Checked = False
        F.Optdispmode_tjsp.Checked = True
        F.BtnFind.PerformClick() : Fz.Pump()
        Assert.That(F.DGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) "" & r.Cells("商品编号").Value = "S1"), [Is].EqualTo(1), Msg())
    End Sub

    <Test> Public Sub View_Refused_In_Colour_Size_Summary()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.Optdispmode_tjyscm.Checked = True
        F.BtnFind.PerformClick() : Fz.Pump()
        Pick(F)
        ' Asking to view a bill from the colour/size summary must not throw. It only logs a
        ' message containing 商品汇总方式.
        Assert.DoesNotThrow(Sub() F.btnlook.PerformClick())
        Fz.Pump()
        Assert.That(Msg(), Does.Contain("商品汇总方式"))
    End Sub

    <Test> Public Sub Collapsed_Product_Filter_Colour_Does_Not_Hide_Bills()
        Stock("S1", 5, 10)
        Bill(Of frmpf)(M.批发销售ToolStripMenuItem1, "K1", "S1")
        Dim F = FzMain.Click_Open(Of frmpf_find)(M.zhcx_批发单ToolStripMenuItem)
        F.btnfind_sp.PerformClick() : Fz.Pump()
        ' The colour 蓝 is typed between two presses of btnfind_sp. The bill for 红 S1 must still be
        ' listed by BtnFind afterwards.
        F.UC_find_windows_sp1.Cmbys.Text = "蓝"
        F.btnfind_sp.PerformClick() : Fz.Pump()
        F.BtnFind.PerformClick() : Fz.Pump()
        Assert.That(F.DGV.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow AndAlso "" & r.Cells("单据编号").Value <> ""), [Is].EqualTo(1), Msg())
    End Sub
End Class
