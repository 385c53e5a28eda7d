Imports System.Reflection
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>Purchase-need analysis to purchase bills, and import of lines into a document (UC_input_key).</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ImportTests
    ''' <summary>
    ''' Forms OnDialog has already handled. Fz's timer ticks every 50 ms and sees a modal form again
    ''' on each tick until the posted action closes it, so this set keeps each form from being
    ''' answered twice.
    ''' </summary>
    Private Done As New HashSet(Of Form)
    ''' <summary>Per test: what to do with a modal window (runs after the timer tick returns).</summary>
    Private Act As Action(Of Form)

    ''' <summary>
    ''' Every test starts from a fresh copy of the empty databases, with operator 001 logged in.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
        ' The Yes is queued before the call so it is waiting when the routine's confirmation box
        ' appears.
        Fz.Answers.Enqueue(DialogResult.Yes) '结束期初
        WindowsApplication1.MyProg.Mdl_公共子程序.END_QCJZ(False)
        ' Discards the Yes if no box used it, so it cannot answer some later box in the test.
        Fz.Answers.Clear()
        ' Two suppliers, G1 and G2, which the purchase-need tests assign bills to.
        X("insert into 供应商信息(供应商编号,供应商) values('G1','供应商一')")
        X("insert into 供应商信息(供应商编号,供应商) values('G2','供应商二')")
        ' S1 costs 10 and sells wholesale at 20, and S2 costs 6 and sells at 12. The imports below
        ' show these costs as the default price (10.00 and 6.00).
        Sp("S1", 10, 20) : Sp("S2", 6, 12)
        ' Done and Act are instance fields and the hook is module state, so all three are reset
        ' for each test.
        Done.Clear() : Act = Nothing
        ' Fz's timer calls this for each open modal form that is not a message box. The save-type
        ' picker is always answered with BtnZsd. Any other form goes to the test's Act, or is
        ' logged in Msgs and closed.
        Fz.OnDialog = Sub(F)
                          If Done.Contains(F) Then Return
                          Done.Add(F)
                          If TypeOf F Is Frmdjsavetype_select Then
                              ' Posted with BeginInvoke so the click runs after the tick handler
                              ' has returned, not nested inside Tm_Tick's loop over the open
                              ' forms.
                              F.BeginInvoke(Sub() CType(F, Frmdjsavetype_select).BtnZsd.PerformClick())
                          ElseIf Act IsNot Nothing Then
                              ' Copies Act so the posted call uses the handler that was current
                              ' when the form was seen.
                              Dim A = Act
                              F.BeginInvoke(Sub() A(F))
                          Else
                              ' Logged as "[TypeName] title" so an unexpected window shows up in
                              ' the Msg() text of a failing assertion.
                              Fz.Msgs.Add("[" & F.GetType.Name & "] " & F.Text)
                              F.BeginInvoke(Sub() F.Close())
                          End If
                      End Sub
    End Sub
    ''' <summary>
    ''' Disposes every open form and closes both connections, so no window or connection carries
    ''' over into the next test's database.
    ''' </summary>
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

#Region "helpers"
    Private Shared Sub X(ByVal Sql As String)
        CNmain.RunSql(Sql)
    End Sub
    ''' <summary>
    ''' Both NULL and "no row" come back as 0, so a sum over no rows compares equal to 0. For
    ''' example, Kcsl of a product never stocked returns 0.
    ''' </summary>
    Private Shared Function N(ByVal Sql As String) As Decimal
        Dim V = Fz.Q(Sql)
        If V Is Nothing OrElse IsDBNull(V) Then Return 0
        Return CDec(V)
    End Function
    ''' <summary>
    ''' All message box texts seen so far, joined with "|". Used both as assertion failure text and
    ''' for Does.Contain checks.
    ''' </summary>
    Private Shared Function Msg() As String
        Return String.Join("|", Fz.Msgs)
    End Function
    ''' <summary>
    ''' Each product has a single colour/size, 红/M. Its mnemonic equals its product number, so
    ''' typing the number in a barcode box finds it.
    ''' </summary>
    Private Shared Sub Sp(ByVal Bh As String, ByVal Jj As Decimal, ByVal Pfj As Decimal)
        X("insert into 新商品信息(商品编号,商品名称,颜色,尺码,进货价,批发价,零售价,成本单价,使用) values('" & Bh & "','商品" & Bh & "','红','M'," & Jj & "," & Pfj & "," & Pfj & "," & Jj & ",1)")
        X("insert into spyscmzjm(助记码,商品编号,颜色,尺码) values('" & Bh & "','" & Bh & "','红','M')")
    End Sub
    ''' <summary>
    ''' Writes both the warehouse row and the product's total, so they agree. Calling it twice for
    ''' one product would add a second spyscmb row but overwrite the total.
    ''' </summary>
    Private Shared Sub Stock(ByVal Spbh As String, ByVal Sl As Decimal)
        X("insert into spyscmb(仓库,商品编号,颜色,尺码,数量) values('总仓','" & Spbh & "','红','M'," & Sl & ")")
        X("update 新商品信息 set 数量=" & Sl & " where 商品编号='" & Spbh & "'")
    End Sub
    Private Shared Function Kcsl(ByVal Spbh As String) As Decimal
        Return N("select sum(数量) from spyscmb where 商品编号='" & Spbh & "' and 仓库='总仓'")
    End Function
    ''' <summary>
    ''' Skips the new-row placeholder and any row without a product number. The "" &amp; prefix
    ''' turns Nothing or DBNull into "".
    ''' </summary>
    Private Shared Function Grid_Rows(ByVal G As DataGridView) As List(Of DataGridViewRow)
        Return G.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso "" & r.Cells("商品编号").Value <> "").ToList
    End Function
#End Region

#Region "purchase need"
    ''' <summary>Sales of a product in the last 10 days, as wholesale bills leave them in 库存动态表.</summary>
    Private Shared Sub Sold(ByVal Spbh As String, ByVal Sl As Decimal)
        ' The quantity is stored negative and dated one day back, which falls inside the window
        ' Analysis sets.
        X("insert into 库存动态表(业务,仓库,商品编号,颜色,尺码,数量,日期) values('" & YwDj_Type.Pf_zsd & "','总仓','" & Spbh & "','红','M'," & -Sl & ",###" & Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss") & "###)")
    End Sub
    ''' <summary>Opens the analysis as its caller would, 10 days counted and 10 days to cover, and queries.</summary>
    Private Shared Function Analysis() As FrmReport_cgxqfx
        Dim F As New FrmReport_cgxqfx
        ' Shown first so the form's load has already run and cannot overwrite the values set
        ' below.
        F.Show() : Fz.Pump(100)
        F.DTPrq1.Value = Now.Date.AddDays(-9)
        ' Start of the day nine days ago up to 23:59:59 today spans ten calendar days.
        F.DTPrq2.Value = Now.Date.AddDays(1).AddSeconds(-1)
        F.NUDSale_Days.Value = 10
        F.BtnFind.PerformClick() : Fz.Pump(100)
        Return F
    End Function

    <Test> Public Sub Purchase_Need_Creates_One_Bill_Per_Supplier()
        ' S1 has stock 4 and sold 10 in 10 days, so covering 10 days needs 10 - 4 = 6. S2 needs 3
        ' - 1 = 2.
        Stock("S1", 4) : Stock("S2", 1)
        Sold("S1", 10) : Sold("S2", 3)
        X("insert into wj进货单价(供应商编号,商品编号,单价) values('G1','S1',8)")
        X("insert into wj进货单价(供应商编号,商品编号,单价) values('G2','S2',5)")
        Dim F = Analysis()
        Dim R = Grid_Rows(F.DGV)
        Assert.That(R.Count, [Is].EqualTo(2), Msg())
        Assert.That(CDec(R(0).Cells("需采购量").Value), [Is].EqualTo(6D))
        ' The two FrmSelect_Info prompts are told apart by title: the one starting "进货数" takes its
        ' quantity from the need column, and the other takes its price from the supplier price
        ' table.
        Act = Sub(D)
                  If TypeOf D Is FrmSelect_Info Then
                      CType(D, FrmSelect_Info).cmblb.Text = If(D.Text.StartsWith("进货数"), "需采购量", "供应商价")
                      CType(D, FrmSelect_Info).btnok.PerformClick()
                  Else
                      D.Close()
                  End If
              End Sub
        Fz.Answers.Enqueue(DialogResult.Yes) '所有商品
        Dim C = FzMain.Click_Open(Of Frmjh_Creat_Select)(F.btnCreat_jhd)
        Assert.That(C, [Is].Not.Null, Msg())
        Assert.That(CStr(Grid_Rows(C.DGV)(0).Cells("供应商").Value), [Is].EqualTo("供应商一"))
        C.BtnSelect_Dj.PerformClick() : Fz.Pump(100)
        ' Supplier prices give 6 × 8 + 2 × 5 = 58, formatted as the program formats bill amounts.
        Assert.That(C.Lbhjje.Text, [Is].EqualTo((6 * 8 + 2 * 5).ToString(LOA_Str_dj_xsd)), Msg())
        Dim Before = Application.OpenForms.OfType(Of Frmjh).ToList
        C.BtnCreatDJ.PerformClick() : Fz.Pump(200)
        ' One Frmjh per supplier. Forms open before the click are excluded so only the new bills
        ' count.
        Dim Bills = Application.OpenForms.OfType(Of Frmjh).Where(Function(x) Not Before.Contains(x)).ToList
        Assert.That(Bills.Count, [Is].EqualTo(2), Msg())
        Dim B = Bills.First(Function(x) x.Uc_Gys1.GetBh = "G1")
        Assert.That(B.DGV.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow), [Is].EqualTo(1))
        ' Sets the warehouse if the bill left it empty, so the received stock lands in 总仓, where
        ' Kcsl looks.
        If B.cmbck.Text = "" Then B.cmbck.Text = "总仓"
        B.BtnSave.PerformClick() : Fz.Pump(200)
        ' Only the G1 bill is saved, so the purchase header table holds exactly one row.
        Assert.That(CStr(Fz.Q("select 供应商编号 from 进货总表")), [Is].EqualTo("G1"), Msg())
        Assert.That(N("select 数量 from 进货明细表 where 商品编号='S1'"), [Is].EqualTo(6))
        Assert.That(N("select 单价 from 进货明细表 where 商品编号='S1'"), [Is].EqualTo(8))
        ' The 4 in stock plus the 6 received.
        Assert.That(N("select sum(数量) from spyscmb where 商品编号='S1' and 颜色='红' and 尺码='M'"), [Is].EqualTo(10), "stock of the product's colour and size")
        ' Leaving out the sale written by Sold, only the purchase's movement of +6 remains.
        Assert.That(N("select sum(数量) from 库存动态表 where 商品编号='S1' and 业务<>'" & YwDj_Type.Pf_zsd & "'"), [Is].EqualTo(6))
        ' The supplier's total is 6 × 8 = 48.
        Assert.That(N("select 总金额 from 供应商信息 where 供应商编号='G1'"), [Is].EqualTo(48))
        Assert.That(Kcsl("S2"), [Is].EqualTo(1), "the other supplier's bill is not saved")
    End Sub
    <Test> Public Sub Pending_Purchases_Count_As_Stock_Only_When_Chosen()
        Stock("S1", 3) : Stock("S2", 1)
        Sold("S1", 6) : Sold("S2", 2)
        ' A retail sale twenty days back is outside the ten-day window, so its -100 must not
        ' count.
        X("insert into 库存动态表(业务,仓库,商品编号,颜色,尺码,数量,日期) values('" & YwDj_Type.Lsd & "','总仓','S1','红','M',-100,###" & Now.AddDays(-20).ToString("yyyy-MM-dd HH:mm:ss") & "###)")
        ' A purchase movement inside the window is not a sale. S1's need staying at 6 - 3 = 3
        ' shows it is ignored.
        X("insert into 库存动态表(业务,仓库,商品编号,颜色,尺码,数量,日期) values('" & YwDj_Type.Jh_zsd & "','总仓','S1','红','M',-50,###" & Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss") & "###)")
        ' A pending purchase of 2 for S1. It only matters once chkjhyd is checked.
        X("insert into 进货待审核单明细表(单据编号,商品编号,颜色,尺码,数量,统计用数量) values('JH9','S1','红','M',2,2)")
        Dim F = Analysis()
        Dim R = Grid_Rows(F.DGV)
        Assert.That(R.Count, [Is].EqualTo(2), "only sales inside the dates count " & Msg())
        Assert.That(CDec(R(0).Cells("需采购量").Value), [Is].EqualTo(3D))
        F.chkjhyd.Checked = True
        F.BtnFind.PerformClick() : Fz.Pump(100)
        R = Grid_Rows(F.DGV)
        Assert.That(R.Count, [Is].EqualTo(2), "a product with no pending bill stays listed " & Msg())
        Assert.That(CDec(R(0).Cells("待审核数量").Value), [Is].EqualTo(2D), Msg())
        ' With the pending 2 counted as stock, S1 needs 6 - 3 - 2 = 1. S2 needs 2 - 1 = 1 either
        ' way.
        Assert.That(CDec(R(0).Cells("需采购量").Value), [Is].EqualTo(1D))
        Assert.That(CDec(R(1).Cells("需采购量").Value), [Is].EqualTo(1D))
    End Sub

    <Test> Public Sub Selected_Rows_Need_A_Supplier_Before_Bills_Are_Made()
        ' There is no stock, so the needs are simply the sales: 5 for S1 and 4 for S2.
        Sold("S1", 5) : Sold("S2", 4)
        Dim F = Analysis()
        Dim R = Grid_Rows(F.DGV)
        Assert.That(R.Count, [Is].EqualTo(2), Msg())
        ' Only R(1) is selected, which holds S2, as the check after Click_Open confirms.
        F.DGV.ClearSelection() : R(1).Selected = True
        Act = Sub(D)
                  If TypeOf D Is FrmSelect_Info Then
                      ' Here the price comes from the product's cost, which is 6 for S2.
                      CType(D, FrmSelect_Info).cmblb.Text = If(D.Text.StartsWith("进货数"), "需采购量", "进货价")
                      CType(D, FrmSelect_Info).btnok.PerformClick()
                  ElseIf TypeOf D Is FrmSelect_gys Then
                      ' Queued from inside Act, before btnok, so it is waiting for the box the
                      ' supplier picker raises.
                      Fz.Answers.Enqueue(DialogResult.Yes) '所有商品
                      CType(D, FrmSelect_gys).Uc_Gys1.SetBh("G2")
                      CType(D, FrmSelect_gys).btnok.PerformClick()
                  End If
              End Sub
        Fz.Answers.Enqueue(DialogResult.No) '选中的商品
        Dim C = FzMain.Click_Open(Of Frmjh_Creat_Select)(F.btnCreat_jhd)
        Assert.That(Grid_Rows(C.DGV).Select(Function(x) CStr(x.Cells("商品编号").Value)), [Is].EqualTo({"S2"}), Msg())
        Dim Before = Application.OpenForms.OfType(Of Frmjh).Count
        ' No supplier has been picked yet, so bill creation must be refused with a message and
        ' open no Frmjh.
        C.BtnCreatDJ.PerformClick() : Fz.Pump(100)
        Assert.That(Msg(), Does.Contain("供应商还没有选择"))
        Assert.That(Application.OpenForms.OfType(Of Frmjh).Count, [Is].EqualTo(Before))
        C.BtnSelect_Gys.PerformClick() : Fz.Pump(100)
        C.BtnSelect_Dj.PerformClick() : Fz.Pump(100)
        Assert.That(CStr(Grid_Rows(C.DGV)(0).Cells("供应商").Value), [Is].EqualTo("供应商二"), Msg())
        C.BtnCreatDJ.PerformClick() : Fz.Pump(200)
        Dim B = Application.OpenForms.OfType(Of Frmjh).Single
        Assert.That(B.Uc_Gys1.GetBh, [Is].EqualTo("G2"))
        If B.cmbck.Text = "" Then B.cmbck.Text = "总仓"
        B.BtnSave.PerformClick() : Fz.Pump(200)
        ' The header joins supplier and total quantity: G2 with the 4 selected units of S2.
        Assert.That(CStr(Fz.Q("select 供应商编号||'/'||合计数量 from 进货总表")), [Is].EqualTo("G2/4"), Msg())
        Assert.That(N("select 单价 from 进货明细表 where 商品编号='S2'"), [Is].EqualTo(6))
        Assert.That(Kcsl("S2"), [Is].EqualTo(4))
    End Sub
    <Test> Public Sub Refused_Without_The_Right()
        ' Rights are held between colons. Replacing ":right:" with ":" removes only that right and
        ' keeps its neighbours delimited, so ":A:报表_采购需求分析:B:" becomes ":A:B:".
        OC_Curr_Gh_Qx = OC_Curr_Gh_Qx.Replace(":报表_采购需求分析:", ":")
        Dim F As New FrmReport_cgxqfx
        ' The constructor itself refuses, so the form is already disposed before it is ever shown.
        Assert.That(F.IsDisposed, [Is].True)
        Assert.That(Msg(), Does.Contain("【报表_采购需求分析】"))
    End Sub
#End Region

#Region "import of lines"
    ''' <summary>
    ''' A copy of the lines UC_input_key handed on during the latest import, or Nothing if none were
    ''' handed on.
    ''' </summary>
    Private Got() As _Ret_Input_Val
    ''' <summary>UC_input_key on a plain form, set up as a document sets it, handing on through MouseClick.</summary>
    Private Function Host(ByVal DjType As String) As UC_input_key
        Dim F As New Form With {.Width = 900, .Height = 150}
        Dim U As New UC_input_key
        F.Controls.Add(U)
        ' The document type decides which import items apply. The warehouse and the supplier code
        ' G1 are set as a document would set them.
        U.Set_Windows_state(DjType)
        U.Set_CKname("总仓")
        U.Set_Dwbh = "G1"
        ' Reset so an import that hands nothing on leaves Got as Nothing.
        Got = Nothing
        ' The control hands lines on by raising MouseClick. Ret_Input_Val is cloned at that moment
        ' so Got keeps this batch of lines.
        AddHandler U.MouseClick, Sub(s, e) Got = CType(Ret_Input_Val.Clone, _Ret_Input_Val())
        F.Show() : Fz.Pump(50)
        Return U
    End Function
    ''' <summary>Clicks an import item, answering the file dialog with a path or the bill picker with a number.</summary>
    Private Sub Import(ByVal Item As ToolStripItem, ByVal Arg As String)
        ' A bill-number picker gets the number and OK. If it is still visible afterwards (the
        ' number was refused), it is closed so the test does not wait on it. Forms from a System
        ' namespace are the Mono file dialogs.
        Act = Sub(D)
                  If TypeOf D Is frmselect_djbh Then
                      CType(D, frmselect_djbh).Txtdjbh.Text = Arg
                      CType(D, frmselect_djbh).BtnOk.PerformClick()
                      If D.Visible Then D.Close()
                  ElseIf D.GetType.Namespace.StartsWith("System") Then
                      Pick_File(D, Arg)
                  Else
                      D.Close()
                  End If
              End Sub
        Got = Nothing
        ' 300 ms gives the 50 ms timer several ticks to answer the chain of dialogs an import
        ' opens.
        Item.PerformClick() : Fz.Pump(300)
    End Sub
    ''' <summary>The lines handed on, as "spbh sl dj zk".</summary>
    Private Function Lines() As String
        ' When nothing was handed on, the message texts are returned instead, so a failing
        ' comparison shows why.
        If Got Is Nothing Then Return "(nothing) " & Msg()
        ' For example, quantity 2, price 10 and discount 1 give "S1 2 10.00 1". Lines are joined
        ' with ";".
        Return String.Join(";", Got.Select(Function(r) r.spbh & " " & r.sl.ToString("0.##") & " " & r.Dj.ToString("0.00") & " " & r.Zk.ToString("0.##")))
    End Function
    Private Shared Function Txt(ByVal Text As String) As String
        ' The same in.txt is overwritten on every call.
        Dim Fn = IO.Path.Combine(Fz.DbDir, "in.txt")
        IO.File.WriteAllText(Fn, Text)
        Return Fn
    End Function
    Private Shared Function Xls(ByVal Ext As String, ByVal Head() As String, ByVal ParamArray Rows()() As Object) As String
        ' .xls is written in the older HSSF format and anything else as XSSF.
        Dim Wb As NPOI.SS.UserModel.IWorkbook = If(Ext = ".xls", CType(New NPOI.HSSF.UserModel.HSSFWorkbook, NPOI.SS.UserModel.IWorkbook), New NPOI.XSSF.UserModel.XSSFWorkbook)
        Dim Sh = Wb.CreateSheet("s")
        Dim H = Sh.CreateRow(0)
        For i = 0 To Head.Length - 1 : H.CreateCell(i).SetCellValue(Head(i)) : Next
        ' Header in row 0 and data from row 1. Strings become text cells, so {"S1","x"} puts a
        ' text "x" in the quantity column.
        For r = 0 To Rows.Length - 1
            Dim Rw = Sh.CreateRow(r + 1)
            For i = 0 To Rows(r).Length - 1
                If TypeOf Rows(r)(i) Is String Then Rw.CreateCell(i).SetCellValue(CStr(Rows(r)(i))) Else Rw.CreateCell(i).SetCellValue(CDbl(Rows(r)(i)))
            Next
        Next
        Dim Fn = IO.Path.Combine(Fz.DbDir, "in" & Ext)
        Using Fs = IO.File.Create(Fn) : Wb.Write(Fs) : End Using
        Return Fn
    End Function

    <Test> Public Sub Import_From_Txt_And_Excel_Files()
        Dim U = Host(YwDj_Type.Jh_zsd)
        ' Comma and space both separate code and quantity. With no price column the cost is used
        ' and the discount is 1.
        Import(U.从txt文件导入ToolStripMenuItem, Txt("S1,2" & vbCrLf & "S2 3" & vbCrLf))
        Assert.That(Lines(), [Is].EqualTo("S1 2 10.00 1;S2 3 6.00 1"))
        Import(U.从Excel文件导入ToolStripMenuItem, Xls(".xls", {"商品编号", "数量"}, {"S2", 4}, {"S1", "x"}))
        Assert.That(Lines(), [Is].EqualTo("S2 4 6.00 1"))
        ' The bad row is numbered 3 because the header row counts as row 1.
        Assert.That(Msg(), Does.Contain("第 3 条: S1"), "bad row reported")
        ' A 条码 header is accepted in place of 商品编号, and the price and discount columns are taken
        ' as given.
        Import(U.从Excel文件导入ToolStripMenuItem, Xls(".xlsx", {"条码", "数量", "单价", "折扣"}, {"S1", 5, 7.5, 0.8}, {"S2", 1, 3, 1}))
        Assert.That(Lines(), [Is].EqualTo("S1 5 7.50 0.8;S2 1 3.00 1"))
        Assert.That(U.TxtSpbh.Text, [Is].EqualTo(""))
        ' a file the spreadsheet program holds open (it lets others only read it) is read all the same
        Dim Fn = Xls(".xls", {"商品编号", "数量"}, {"S2", 2})
        ' This handle has write access, so the import can only open the file if it allows other
        ' writers.
        Using Held As New IO.FileStream(Fn, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.Read)
            Import(U.从Excel文件导入ToolStripMenuItem, Fn)
        End Using
        Assert.That(Lines(), [Is].EqualTo("S2 2 6.00 1"))
    End Sub

    <Test> Public Sub Txt_Bad_Lines_And_Unknown_Products_Are_Reported()
        Dim U = Host(YwDj_Type.Jh_zsd)
        ' The third line is empty. ZZ is not a known product.
        Import(U.从txt文件导入ToolStripMenuItem, Txt("S1,2,9,0.5" & vbCrLf & "S2,x" & vbCrLf & vbCrLf & "ZZ,1" & vbCrLf))
        Assert.That(Msg(), Does.Contain("第 2 条: S2,x"))
        Assert.That(Msg(), Does.Contain("ZZ 不存在"))
        ' The unknown ZZ line is handed on as an empty row, which Lines prints as " 0 0.00 0",
        ' with the typed text kept in Sou_Text.
        Assert.That(Lines(), [Is].EqualTo("S1 2 9.00 0.5; 0 0.00 0"), "price and discount columns taken, unknown line handed on empty")
        Assert.That(Got(1).Sou_Text, [Is].EqualTo("ZZ"))
        Fz.Msgs.Clear()
        ' A file whose only line is bad hands nothing on at all.
        Import(U.从txt文件导入ToolStripMenuItem, Txt("S2,x" & vbCrLf))
        Assert.That(Got, [Is].Null, "nothing handed on")
        Assert.That(Msg(), Does.Contain("没有可以导入的记录"))
    End Sub

    <Test> Public Sub Import_From_Saved_Bills()
        Dim B = Creat_New_Windows_Cg_jh("G1")
        B.cmbck.Text = "总仓"
        B.TxtSpbh.Text = "S1"
        ' OnKeyDown is protected, so it is called through reflection. It raises the box's KeyDown
        ' handlers as a real Enter key would, adding S1 with quantity 1.
        B.TxtSpbh.GetType.GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(B.TxtSpbh, New Object() {New KeyEventArgs(Keys.Enter)})
        Fz.Pump(50)
        B.BtnSave.PerformClick() : Fz.Pump(100)
        Dim Jh = CStr(Fz.Q("select 单据编号 from 进货总表"))
        Assert.That(Jh, [Is].Not.Null, Msg())
        Dim U = Host(YwDj_Type.Jh_zsd)
        Import(U.从进货单导入ToolStripMenuItem, Jh)
        Assert.That(Lines(), [Is].EqualTo("S1 1 10.00 1"))
        X("insert into 批发明细表(单据编号,商品编号,颜色,尺码,数量,单价,折扣) values('PF1','S2','红','M',3,12,0.9)")
        Import(U.从批发单导入ToolStripMenuItem, "PF1")
        Assert.That(Lines(), [Is].EqualTo("S2 3 12.00 0.9"))
        ' Each source table below uses its own quantity, 4 to 8, so the quantity shows which table
        ' an import read.
        Dim S = Host(YwDj_Type.Zc_zsd)
        X("insert into 盘点单(单据编号,商品编号,颜色,尺码,盘点数量) values('PD1','S1','红','M',4)")
        X("insert into 报损单(单据编号,商品编号,颜色,尺码,报损数量) values('BS1','S1','红','M',5)")
        X("insert into 报溢单(单据编号,商品编号,颜色,尺码,报溢数量) values('BY1','S1','红','M',6)")
        X("insert into 转仓单(单据编号,商品编号,颜色,尺码,数量) values('ZC1','S1','红','M',7)")
        X("insert into 调拨单(单据编号,商品编号,颜色,尺码,调拨数量) values('DB1','S1','红','M',8)")
        Import(S.从盘点单导入ToolStripMenuItem, "PD1") : Assert.That(Lines(), Does.StartWith("S1 4 "))
        Import(S.从报损单导入ToolStripMenuItem, "BS1") : Assert.That(Lines(), Does.StartWith("S1 5 "))
        Import(S.从报溢单导入ToolStripMenuItem, "BY1") : Assert.That(Lines(), Does.StartWith("S1 6 "))
        Import(S.从转仓单导入ToolStripMenuItem, "ZC1") : Assert.That(Lines(), Does.StartWith("S1 7 "))
        Import(S.从调拨单导入ToolStripMenuItem, "DB1") : Assert.That(Lines(), Does.StartWith("S1 8 "))
    End Sub

    <Test> Public Sub Pending_Bill_Read_When_No_Formal_One_And_Unknown_Number_Refused()
        Dim U = Host(YwDj_Type.Jh_zsd)
        ' Only the pending table holds JH9, so the import must fall back to it.
        X("insert into 进货待审核单明细表(单据编号,商品编号,颜色,尺码,数量,单价,折扣) values('JH9','S2','红','M',2,4,1)")
        Import(U.从进货单导入ToolStripMenuItem, "JH9")
        Assert.That(Lines(), [Is].EqualTo("S2 2 4.00 1"))
        X("insert into 盘点待审核单(单据编号,商品编号,颜色,尺码,盘点数量) values('PD1','S2','红','M',3)")
        ' PD1 exists both pending (S2) and formal (S1). The S1 result shows the formal table is
        ' read first.
        X("insert into 盘点单(单据编号,商品编号,颜色,尺码,盘点数量) values('PD1','S1','红','M',9)")
        X("insert into 盘点待审核单(单据编号,商品编号,颜色,尺码,盘点数量) values('PD2','S2','红','M',3)")
        Import(U.从盘点单导入ToolStripMenuItem, "PD1")
        Assert.That(Lines(), Does.StartWith("S1 9 "), "formal lines win")
        Import(U.从盘点单导入ToolStripMenuItem, "PD2")
        Assert.That(Lines(), Does.StartWith("S2 3 "))
        Fz.Msgs.Clear()
        ' A number found in neither table hands nothing on and shows a message.
        Import(U.从盘点单导入ToolStripMenuItem, "NONE")
        Assert.That(Got, [Is].Null)
        Assert.That(Msg(), Does.Contain("不能读取到记录"))
    End Sub

    <Test> Public Sub Stock_Count_Imports_Uncounted_Products_By_Filter()
        ' T3 exists so the "S" filter has a product to leave out. S2 is listed as already counted.
        Sp("T3", 4, 8)
        Stock("S1", 5) : Stock("S2", 2) : Stock("T3", 2)
        X("insert into 盘点过商品清单(仓库,商品编号,颜色,尺码) values('总仓','S2','红','M')")
        Dim U = Host(YwDj_Type.Pd_zsd)
        Act = Sub(D)
                  Dim S = CType(D, frmselect_sp)
                  S.UC_find_windows_sp1.Txtspbh.Text = "S"
                  S.txtsl.Text = "3"
                  S.cmbpdstate.Text = "未盘点过的商品"
                  ' Queued before BtnFind so the confirmation box that follows is answered Yes.
                  Fz.Answers.Enqueue(DialogResult.Yes)
                  S.BtnFind.PerformClick()
              End Sub
        U.按条件筛选导入商品ToolStripMenuItem.PerformClick() : Fz.Pump(300)
        ' Only S1 passes both the filter and "not counted yet". It comes in with the typed
        ' quantity 3 and price 0.00.
        Assert.That(Lines(), [Is].EqualTo("S1 3 0.00 1"))
    End Sub
    <Test> Public Sub Purchase_Imports_Products_Matching_The_Filter()
        Dim U = Host(YwDj_Type.Jh_zsd)
        Act = Sub(D)
                  Dim S = CType(D, frmselect_sp)
                  S.UC_find_windows_sp1.Txtspbh.Text = "S2"
                  S.txtsl.Text = "3"
                  Fz.Answers.Enqueue(DialogResult.Yes)
                  S.BtnFind.PerformClick()
                  ' Closed if the search left the picker open, so the test does not wait on it.
                  If S.Visible Then S.Close()
              End Sub
        U.按条件筛选导入商品ToolStripMenuItem.PerformClick() : Fz.Pump(300)
        ' S2 comes in with the typed quantity 3 and its cost, 6.00, as the price.
        Assert.That(Lines(), [Is].EqualTo("S2 3 6.00 1"))
    End Sub
#End Region
End Class
