Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg

''' <summary>Products and basic data.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ProductTests
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    ''' <summary>
    ''' TearDown runs after every test whose SetUp succeeded, including tests that fail, so each
    ''' Fz.Start call is paired with an Fz.Stop call.
    ''' </summary>
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    ''' <summary>Each modal form is handed once to H (which must close it), outside the answering timer.</summary>
    Private Sub Modal(ByVal H As Action(Of Form))
        ' Seen belongs to this one Modal call, so H receives each form instance once even if
        ' Fz.OnDialog reports it again. A later Modal call in the same test assigns a new handler
        ' that starts with an empty set.
        Dim Seen As New HashSet(Of Form)
        ' BeginInvoke posts Handle to F's own message loop instead of running H inside the
        ' OnDialog callback. H therefore runs after that callback returns and can still click
        ' buttons and close F. HashSet.Add returns False for a form already seen, and that form is
        ' skipped.
        Fz.OnDialog = Sub(F) If Seen.Add(F) Then F.BeginInvoke(New MethodInvoker(Sub() Handle(H, F)))
    End Sub
    Private Sub Handle(ByVal H As Action(Of Form), ByVal F As Form)
        ' If H throws, nothing else closes F and the modal call would never return. The exception
        ' text is kept in Fz.Msgs with a "handler:" prefix, where the asserts' failure messages
        ' show it, and F is then closed.
        Try
            H(F)
        Catch ex As Exception
            Fz.Msgs.Add("handler: " & ex.Message) : F.Close()
        End Try
    End Sub
    ''' <summary>Clicks a button even when its tab page is not the one shown.</summary>
    Private Sub Clk(ByVal B As Control)
        ' Button.PerformClick does nothing when the button cannot be selected, for example on a
        ' tab page that is not shown. Invoking the protected OnClick through reflection raises
        ' Click in every case. The one-element array supplies the single EventArgs argument that
        ' OnClick takes.
        B.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(B, {EventArgs.Empty})
    End Sub
    ''' <summary>
    ''' Inserts a top-level row (顺序 1, 类别层次 1) named Mc under project Xm, then calls SysVal_read for
    ''' that project. AddSp types 上衣 into CmbLb, so the tests that add products call Category("上衣")
    ''' before FzMain.Main.
    ''' </summary>
    Private Sub Category(ByVal Mc As String, Optional ByVal Xm As String = "商品")
        CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (1,'" & Mc & "',1,'" & Xm & "')")
        SysVal_read(Xm)
    End Sub
    ''' <summary>Adds a product through the product window (商品档案).</summary>
    Private Function AddSp(ByVal M As frmmain, ByVal Bh As String, ByVal Mc As String, Optional ByVal Lsj As String = "99") As FrmDOC
        ' Click_Open can yield Nothing here. The fallback takes the first FrmDOC already open, and
        ' First throws InvalidOperationException when none is open.
        Dim F = FzMain.Click_Open(Of FrmDOC)(M.商品档案ToolStripMenuItem)
        If F Is Nothing Then F = Application.OpenForms.OfType(Of FrmDOC).First
        ' Only the code, name, category 上衣, retail price and purchase price are typed. The
        ' batch-change test multiplies the purchase price of 50, and the default retail price 99
        ' is what the change test and the search-conditions test look for.
        F.TxtSpbh.Text = Bh : F.Txtspmc.Text = Mc : F.CmbLb.Text = "上衣" : F.Txtlsj.Text = Lsj : F.Txtjhj.Text = "50"
        F.BtnAdd.PerformClick() : Fz.Pump(50)
        Return F
    End Function
    ''' <summary>A template beside fzsale.exe named relative to the test runner's StartupPath, which the code prefixes.</summary>
    Private Function Frx(ByVal Name As String) As String
        ' Builds the path from the runner's StartupPath to Fz.ExeDir as a relative URI, adding a
        ' trailing slash to both ends so both are treated as directories. For example, C:\t\bin
        ' and C:\app give ../../app/, so Frx("label.frx") returns ../../app/label.frx.
        Dim Rel = New Uri(Application.StartupPath.TrimEnd("/"c) & "/").MakeRelativeUri(New Uri(Fz.ExeDir & "/")).ToString
        ' MakeRelativeUri yields escaped text, such as %20 for a space. UnescapeDataString
        ' restores the plain characters before Name is appended.
        Return Uri.UnescapeDataString(Rel) & Name
    End Function
    ''' <summary>
    ''' Returns 0 when Fz.Q gives Nothing or DBNull, so a sum() over no rows and a lookup of a
    ''' missing product both read as 0. Text that is not numeric still makes CDec throw
    ''' InvalidCastException.
    ''' </summary>
    Private Function N(ByVal Sql As String) As Decimal
        Dim V = Fz.Q(Sql)
        Return If(V Is Nothing OrElse IsDBNull(V), 0D, CDec(V))
    End Function

    <Test> Public Sub Add_Change_Delete_Product()
        Category("上衣")
        Dim M = FzMain.Main()
        Dim F = AddSp(M, "A001", "衬衫")
        Assert.That(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo("衬衫"), String.Join("|", Fz.Msgs))
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(99D))
        ' With no colours or sizes chosen, the test expects one colour set 统色 and one size set 统码,
        ' each stored with the product's code as 名称.
        Assert.That(Fz.Q("select 颜色 from spysz where 名称='A001'"), [Is].EqualTo("统色"))
        Assert.That(Fz.Q("select 尺码 from spcmz where 名称='A001'"), [Is].EqualTo("统码"))
        F.Load_Spxx("A001", True)
        F.Txtspmc.Text = "长衬衫" : F.Txtlsj.Text = "120"
        F.BtnChg.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo("长衬衫"), String.Join("|", Fz.Msgs))
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(120D))
        F.Load_Spxx("A001", True)
        ' Yes is queued just before BtnDel, the click that expects an answer. Every later click
        ' that expects a Yes is preceded by the same step.
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.BtnDel.PerformClick() : Fz.Pump(50)
        ' Deletion is checked as "no row left with 删除=0". A row kept with another 删除 value passes
        ' this check just as a removed row does.
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='A001' and 删除=0"), [Is].EqualTo(0D), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Rejects_Duplicate_Code_And_Style_Codes()
        Category("上衣")
        Dim M = FzMain.Main()
        Dim F = AddSp(M, "A001", "衬衫")
        ' Changing A001's colour set to 红 marks it. The asserts after the second add can then tell
        ' whether adding the same code again rewrote the set.
        CNmain.RunSql("update spysz set 颜色='红' where 名称='A001'")
        AddSp(M, "A001", "T恤")
        Assert.That(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo("衬衫"))
        Assert.That(Fz.Msgs, Has.Some.Contains("已存在"))
        Assert.That(Fz.Q("select 颜色 from spysz where 名称='A001'"), [Is].EqualTo("红"))
        ' 款式编码 (style code per colour/size) may equal neither its own nor another product's code
        For Each Zjm In {"A002", "A001"}
            ' Each pass retypes code A002, the name and the category, and puts Zjm in the second
            ' cell of the first row of DGVyscmzjm. A002 is the product's own code and A001 is
            ' another product's code. Both must leave no A002 row, and the failure message names
            ' the failing pass.
            F.TxtSpbh.Text = "A002" : F.Txtspmc.Text = "T恤" : F.CmbLb.Text = "上衣"
            F.DGVyscmzjm.Rows(0).Cells(1).Value = Zjm
            F.BtnAdd.PerformClick() : Fz.Pump(50)
            Assert.That(N("select count(*) from 新商品信息 where 商品编号='A002'"), [Is].EqualTo(0D), Zjm)
        Next
        ' K-RED matches no product code, so this add is expected to save A002 together with its
        ' style code.
        F.DGVyscmzjm.Rows(0).Cells(1).Value = "K-RED"
        F.BtnAdd.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 助记码 from spyscmzjm where 商品编号='A002'"), [Is].EqualTo("K-RED"), String.Join("|", Fz.Msgs))
        ' A rename refused because the new code exists keeps the old code's colour set
        F.Load_Spxx("A001", True) : F.TxtSpbh.Text = "A002"
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.BtnChg.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 颜色 from spysz where 名称='A001'"), [Is].EqualTo("红"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Search_Finds_Product_By_Name()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫") : AddSp(M, "B002", "裤子")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        F.UC_find_windows_sp1.Txtspmc.Text = "衬"
        F.BtnFind.PerformClick() : Fz.Pump(50)
        ' Keeps only rows that are not the new-row placeholder and have a non-empty 商品编号. The "" &
        ' prefix turns Nothing and DBNull into an empty string before comparing. Codes come out in
        ' grid order.
        Dim Bh = F.DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso "" & r.Cells("商品编号").Value <> "").Select(Function(r) "" & r.Cells("商品编号").Value).ToList
        Assert.That(Bh, [Is].EqualTo({"A001"}), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Colour_And_Size_Groups_Save()
        Dim M = FzMain.Main()
        Dim G = FzMain.Click_Open(Of frmGroup_Ys)(M.设置颜色组ToolStripMenuItem)
        ' The colour group window is filled by column name. The two colours are expected back in
        ' spysz joined with |, as 红|蓝.
        G.DGV.Rows(0).Cells("组名称").Value = "基本色" : G.DGV.Rows(0).Cells("颜色01").Value = "红" : G.DGV.Rows(0).Cells("颜色02").Value = "蓝"
        G.BtnSave.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 颜色 from spysz where 名称='基本色'"), [Is].EqualTo("红|蓝"), String.Join("|", Fz.Msgs))
        Dim C = FzMain.Click_Open(Of frmgroup_Cm)(M.设置尺码组ToolStripMenuItem)
        ' The size group window is filled by column index instead: cell 0 holds the group name and
        ' cells 1 and 2 hold the sizes, expected back as 110|120.
        C.DGV.Rows(0).Cells(0).Value = "童码" : C.DGV.Rows(0).Cells(1).Value = "110" : C.DGV.Rows(0).Cells(2).Value = "120"
        C.BtnSave.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 尺码 from spcmz where 名称='童码'"), [Is].EqualTo("110|120"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Groups_Keep_The_35th_Colour_And_Size()
        Dim M = FzMain.Main()
        Dim G = FzMain.Click_Open(Of frmGroup_Ys)(M.设置颜色组ToolStripMenuItem)
        G.DGV.Rows(0).Cells("组名称").Value = "全色"
        ' I.ToString("00") produces the column names 颜色01 to 颜色35. Only the end of the saved text
        ' is checked, so the test fails whenever the 35th value is dropped.
        For I = 1 To 35 : G.DGV.Rows(0).Cells("颜色" & I.ToString("00")).Value = "C" & I : Next
        G.BtnSave.PerformClick() : Fz.Pump(50)
        Assert.That("" & Fz.Q("select 颜色 from spysz where 名称='全色'"), Does.EndWith("|C34|C35"), String.Join("|", Fz.Msgs))
        Dim C = FzMain.Click_Open(Of frmgroup_Cm)(M.设置尺码组ToolStripMenuItem)
        C.DGV.Rows(0).Cells("组名称").Value = "全码"
        For I = 1 To 35 : C.DGV.Rows(0).Cells("尺码" & I.ToString("00")).Value = "S" & I : Next
        C.BtnSave.PerformClick() : Fz.Pump(50)
        Assert.That("" & Fz.Q("select 尺码 from spcmz where 名称='全码'"), Does.EndWith("|S34|S35"), String.Join("|", Fz.Msgs))
    End Sub

    ''' <summary>The database's 255-character text fields refuse a longer group; the saved groups stay.</summary>
    <Test> Public Sub Groups_Too_Long_For_Their_Field_Keep_The_Saved_Groups()
        ' Both counts are taken before the triggers exist and before any window opens, so the
        ' asserts compare against the rows present at the start of the test.
        Dim Ysz = Fz.Q("select count(*) from spysz"), Cmz = Fz.Q("select count(*) from spcmz")
        Fz.Q("create trigger 颜色长度 before insert on spysz when length(new.颜色)>255 begin select raise(abort,'字段太长'); end")
        Fz.Q("create trigger 尺码长度 before insert on spcmz when length(new.尺码)>255 begin select raise(abort,'字段太长'); end")
        Dim M = FzMain.Main()
        Dim G = FzMain.Click_Open(Of frmGroup_Ys)(M.设置颜色组ToolStripMenuItem)
        For I = 1 To 35 : G.DGV.Rows(0).Cells("颜色" & I.ToString("00")).Value = "颜色第" & I & "号加长名称" : Next
        G.BtnSave.PerformClick() : Fz.Pump(50)
        ' An unchanged row count means the refused save added no group and removed none of those
        ' already saved.
        Assert.That(Fz.Q("select count(*) from spysz"), [Is].EqualTo(Ysz), String.Join("|", Fz.Msgs))
        Dim C = FzMain.Click_Open(Of frmgroup_Cm)(M.设置尺码组ToolStripMenuItem)
        For I = 1 To 35 : C.DGV.Rows(0).Cells("尺码" & I.ToString("00")).Value = "尺码第" & I & "号加长名称" : Next
        C.BtnSave.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select count(*) from spcmz"), [Is].EqualTo(Cmz), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Product_Without_Colour_Group_Opens_Without_Error()
        CNmain.RunSql("insert into 新商品信息(商品编号,商品名称,颜色,尺码,零售价,使用) values('S1','商品S1','红','M',20,1)")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of FrmDOC)(M.商品档案ToolStripMenuItem)
        ' Messages raised while the window opens are cleared, so the empty-list assert covers only
        ' Load_Spxx and what follows it.
        Fz.Msgs.Clear()
        F.Load_Spxx("S1", True) : Fz.Pump(50)
        Assert.That(F.Txtspmc.Text, [Is].EqualTo("商品S1"))
        Assert.That(Fz.Msgs, [Is].Empty)
    End Sub

    <Test> Public Sub Colour_List_From_Group_Window()
        Dim M = FzMain.Main()
        Dim G = FzMain.Click_Open(Of frmGroup_Ys)(M.设置颜色组ToolStripMenuItem)
        ' The handler fills the first row whose 名称 is empty. If every row has a name, First
        ' throws, and Handle then records the message and closes the form.
        Modal(Sub(F)
                  Dim B = CType(F, frminputBhMc)
                  Dim R = B.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("名称").Value = "")
                  R.Cells("编号").Value = "99" : R.Cells("名称").Value = "紫"
                  B.BtnSave.PerformClick() : B.Close()
              End Sub)
        G.btnsetys.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 编号 from 颜色尺码表 where 项目='颜色' and 名称='紫'"), [Is].EqualTo("99"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Category_Tree_Add_Son_And_Other_Attribute()
        Dim M = FzMain.Main()
        ' Each frmlb_mc form takes the next name from this queue. The same-level add gets 男装 and
        ' the child add gets 衬衫, matching the expected levels 1 and 2.
        Dim Names As New Queue(Of String)({"男装", "衬衫"})
        Modal(Sub(F)
                  If TypeOf F Is frmlb_mc Then
                      CType(F, frmlb_mc).TxtMc.Text = Names.Dequeue : CType(F, frmlb_mc).btnok.PerformClick()
                  Else
                      Dim L = CType(F, frmlb)
                      L.BtnAdd_Same.PerformClick() : L.BtnAdd_Son.PerformClick()
                      L.Btnclose.PerformClick()
                  End If
              End Sub)
        M.商品类别ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(N("select 类别层次 from 类别 where 项目='商品' and 类别='男装'"), [Is].EqualTo(1D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 类别层次 from 类别 where 项目='商品' and 类别='衬衫'"), [Is].EqualTo(2D))
        Assert.That(SysVal_Splb_name, Does.Contain("衬衫"))
        ' The lambda captures the variable Names rather than the queue object. Assigning a new
        ' queue therefore supplies 纯棉 and 弹力 to the forms that 其它属性 opens, without calling Modal
        ' again.
        Names = New Queue(Of String)({"纯棉", "弹力"})
        M.其它属性ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(SysVal_Qtsx_name, Does.Contain("纯棉"))
    End Sub

    <Test> Public Sub Simple_List_Saves_Unit()
        Dim M = FzMain.Main()
        Modal(Sub(F)
                  Dim I = CType(F, Frminfo)
                  I.DGV.Rows(0).Cells("名称").Value = "件"
                  I.BtnSave.PerformClick() : I.Close()
              End Sub)
        M.单位ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(Fz.Q("select 类别 from 类别 where 项目='商品单位'"), [Is].EqualTo("件"), String.Join("|", Fz.Msgs))
        Assert.That(SysVal_Dw_name, Does.Contain("件"))
    End Sub

    <Test> Public Sub Delete_Selected_Products()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫") : AddSp(M, "B002", "裤子")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump(50)
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("商品编号").Value = "B002")
        R.Cells("选取").Value = True
        Fz.Answers.Enqueue(DialogResult.Yes)
        F.BtnDel.PerformClick() : Fz.Pump(50)
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='B002' and 删除=0"), [Is].EqualTo(0D), String.Join("|", Fz.Msgs))
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='A001' and 删除=0"), [Is].EqualTo(1D))
    End Sub

    <Test> Public Sub Batch_Change_Price_Of_Found_Products_After_Refusing_Zero_Multiplier()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫", "100") : AddSp(M, "B002", "裤子", "80")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump(50)
        ' After_Zero starts at -1, so the first assert fails plainly if the handler never reaches
        ' the read that follows the zero attempt.
        Dim After_Zero As Decimal = -1
        Modal(Sub(D)
                  If TypeOf D Is Frmselect_window Then
                      CType(D, Frmselect_window).btnall.PerformClick()
                  ElseIf TypeOf D Is FrmDoc_Tool_Chg Then
                      Dim T = CType(D, FrmDoc_Tool_Chg)
                      ' 零售价 is the price to set and 进货价 is its source; optzk selects the
                      ' multiplier typed in txtchgdj_zk. A multiplier of 0 is expected to be
                      ' refused with 折扣要求大于0, leaving A001 at 100.
                      T.cmbdjnew.Text = "零售价" : T.cmbdjsou.Text = "进货价" : T.optzk.Checked = True : T.txtchgdj_zk.Text = "0"
                      Clk(T.btnchgdj)
                      After_Zero = N("select 零售价 from 新商品信息 where 商品编号='A001'")
                      ' With a multiplier of 1.5, both products get 1.5 × 50 = 75, because AddSp
                      ' typed a purchase price of 50 for each. Their different retail prices, 100
                      ' and 80, play no part.
                      T.txtchgdj_zk.Text = "1.5"
                      Clk(T.btnchgdj) : T.Close()
                  End If
              End Sub)
        F.批量更改ToolStripMenuItem.PerformClick() : Fz.Pump(50)
        Assert.That(After_Zero, [Is].EqualTo(100D), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Msgs, Has.Some.Contains("折扣要求大于0"))
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(75D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='B002'"), [Is].EqualTo(75D))
    End Sub

    <Test> Public Sub Search_By_Price_Range_Without_Upper_Bound()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫", "100") : AddSp(M, "B002", "裤子", "30")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        With F.UC_find_windows_sp1
            ' A 价格区间 range with lower bound 50 and an empty upper bound: 100 falls inside and 30
            ' falls below, so only A001 is expected.
            .ChkFind_LSJ.Checked = True : .cmbLsj_Gs.Text = "价格区间" : .txtLSJ1.Text = "50" : .txtLSJ2.Text = ""
        End With
        F.BtnFind.PerformClick() : Fz.Pump(50)
        Dim Bh = F.DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso "" & r.Cells("商品编号").Value <> "").Select(Function(r) "" & r.Cells("商品编号").Value).ToList
        Assert.That(Bh, [Is].EqualTo({"A001"}), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Print_Labels_Through_Report()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫")
        Dim Dir = IO.Path.Combine(Fz.DbDir, "prn")
        ' Setting the variable to Nothing after printing removes it from the process, so later
        ' tests do not inherit the print directory.
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Dir)
        Dim T = FzMain.Click_Open(Of frmDOC_Tool)(M.打印商品标签ToolStripMenuItem)
        T.NUDsl.Value = 3 : T.txtspbh.Text = "A001" : T.btnadd.PerformClick()
        Modal(Sub(D)
                  Dim P = CType(D, frmprndj)
                  ' The template name is rewritten through Frx so it resolves next to the
                  ' application's executable, then the preview is clicked.
                  P.cmbprnfilename.Text = Frx(P.cmbprnfilename.Text)
                  Clk(P.btnpre)
              End Sub)
        T.btnprn.PerformClick() : Fz.Pump(50)
        Environment.SetEnvironmentVariable("FZSALE_PRINT_DIR", Nothing)
        ' Every file in the directory is read and joined, so the asserts do not depend on file
        ' names. GetFiles throws DirectoryNotFoundException if the directory was never created.
        Dim Txt = String.Join(vbLf, IO.Directory.GetFiles(Dir).Select(Function(x) IO.File.ReadAllText(x)))
        Assert.That(Txt, Does.Contain("[明细记录] 行数: 3"), String.Join("|", Fz.Msgs))
        Assert.That(Txt, Does.Contain("A001"))
    End Sub

    <Test> Public Sub Change_Stock_From_Search_Makes_Count_Document()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫")
        LOA_Int_qcjz_flag = 0 ' opening balances ended
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump(50)
        F.DGV.CurrentCell = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("商品编号").Value = "A001").Cells("商品编号")
        Modal(Sub(D)
                  Dim C = CType(D, frmDoc_Chgkcsl)
                  C.cmbck.Text = "总仓"
                  ' A new stock of 7 is expected in three places: the per-warehouse stock, the
                  ' product's 数量 and the 库存动态表 movements.
                  C.DGV.Rows(0).Cells("新库存").Value = 7D
                  C.Btnsave.PerformClick()
              End Sub)
        F.btnchgsl.PerformClick() : Fz.Pump(50)
        Assert.That(N("select sum(数量) from spyscmb where 商品编号='A001' and 仓库='总仓'"), [Is].EqualTo(7D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 数量 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(7D))
        Assert.That(N("select sum(数量) from 库存动态表 where 商品编号='A001'"), [Is].EqualTo(7D))
    End Sub

    <Test> Public Sub Opening_Stock_And_Cost()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫")
        Assert.That(LOA_Int_qcjz_flag, [Is].EqualTo(1), "a new system starts in 期初建帐")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.录入商品的期初库存成本单价ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump(50)
        F.DGV.CurrentCell = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("商品编号").Value = "A001").Cells("商品编号")
        Modal(Sub(D)
                  Dim C = CType(D, frmDoc_Chgkcsl)
                  C.cmbck.Text = "总仓"
                  C.DGV.Rows(0).Cells("新库存").Value = 12D
                  C.Txtcbj.Text = "40"
                  C.Btnsave.PerformClick()
              End Sub)
        F.btnchgsl.PerformClick() : Fz.Pump(50)
        Assert.That(N("select sum(数量) from spyscmb where 商品编号='A001' and 仓库='总仓'"), [Is].EqualTo(12D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 数量 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(12D))
        Assert.That(N("select 成本单价 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo(40D))
        ' 库存动态表 must stay empty here. In the previous test, the flag was 0 and 7 was posted.
        Assert.That(N("select count(*) from 库存动态表"), [Is].EqualTo(0D), "posted only when 期初 ends")
    End Sub

    ''' <summary>Writes a product sheet (header row + rows) as .xls or .xlsx with NPOI.</summary>
    Private Function Xls(ByVal Name As String, ByVal ParamArray Rows()() As String) As String
        ' The headers go into row 0 in this fixed order, and each data array is matched to them by
        ' position.
        Dim Head = {"商品编号", "条形码", "商品名称", "货架号", "类别", "产地", "品牌", "商品简介", "图片路径", "单位", "零售价", "零售折扣", "最低零售折扣", "批发价", "进货价", "会员价", "库存下限", "季节", "吊牌价", "返点商品", "返点率", "积分商品", "特价商品", "其它属性"}
        ' A name ending in x gets an XSSFWorkbook (.xlsx); any other name gets an HSSFWorkbook
        ' (.xls). The CType gives both branches of If the common interface type.
        Dim B As NPOI.SS.UserModel.IWorkbook = If(Name.EndsWith("x"), CType(New NPOI.XSSF.UserModel.XSSFWorkbook, NPOI.SS.UserModel.IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook)
        Dim Sh = B.CreateSheet("商品")
        Dim R = Sh.CreateRow(0)
        For i = 0 To Head.Length - 1 : R.CreateCell(i).SetCellValue(Head(i)) : Next
        For j = 0 To Rows.Length - 1
            R = Sh.CreateRow(j + 1)
            ' Shorter rows are padded with empty strings. Every cell is written as text, so prices
            ' such as 199 reach the importer as strings.
            For i = 0 To Head.Length - 1 : R.CreateCell(i).SetCellValue(If(i < Rows(j).Length, Rows(j)(i), "")) : Next
        Next
        Dim Fn = IO.Path.Combine(Fz.DbDir, Name)
        ' FileMode.Create overwrites any file of the same name. Using closes the stream before the
        ' importer opens the path.
        Using Fs As New IO.FileStream(Fn, IO.FileMode.Create) : B.Write(Fs) : End Using
        Return Fn
    End Function
    Private Sub Import(ByVal M As frmmain, ByVal Fn As String, ByVal Overwrite As Boolean)
        Modal(Sub(D)
                  ' FrmFrom_Select_file receives the path, and frmdoc_in_out_item_select receives
                  ' the overwrite choice. Both are confirmed through Clk, and any other form is
                  ' left untouched.
                  If TypeOf D Is FrmFrom_Select_file Then
                      CType(D, FrmFrom_Select_file).TxtPath_Filename.Text = Fn : Clk(CType(D, FrmFrom_Select_file).btnok)
                  ElseIf TypeOf D Is frmdoc_in_out_item_select Then
                      CType(D, frmdoc_in_out_item_select).chkfgsp.Checked = Overwrite : Clk(CType(D, frmdoc_in_out_item_select).btnok)
                  End If
              End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes)
        M.从excel文件导入商品信息ToolStripMenuItem.PerformClick() : Fz.Pump(50)
    End Sub

    <Test> Public Sub Import_Products_From_Xlsx_And_Xls()
        Dim M = FzMain.Main()
        ' The first row fills 12 columns, up to 零售折扣 0.9. The second row leaves 单位 empty, which is
        ' expected to become 个.
        Import(M, Xls("sp.xlsx", {"X01", "690001", "棉袄", "", "外套", "", "", "", "", "件", "199", "0.9"}, {"X02", "", "毛衣", "", "外套", "", "", "", "", "", "88"}), False)
        Assert.That(Fz.Msgs.Last, Does.Contain("导入成功了 2 个"), String.Join("|", Fz.Msgs))
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='X01'"), [Is].EqualTo(199D))
        Assert.That(N("select 零售折扣 from 新商品信息 where 商品编号='X01'"), [Is].EqualTo(0.9D))
        Assert.That(Fz.Q("select 单位 from 新商品信息 where 商品编号='X02'"), [Is].EqualTo("个"), "empty unit becomes 个")
        Assert.That(SysVal_Splb_name, Does.Contain("外套"), "new category registered")
        Import(M, Xls("sp.xls", {"X03", "", "围巾", "", "配饰", "", "", "", "", "条", "30"}), False)
        Assert.That(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='X03'"), [Is].EqualTo("围巾"), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Existing_Code_Updated_Only_When_Overwrite_Ticked()
        Dim M = FzMain.Main()
        Import(M, Xls("a.xlsx", {"X01", "", "棉袄", "", "外套", "", "", "", "", "件", "199"}), False)
        ' This import changes the price to 150 without overwrite ticked, so 199 must remain.
        Import(M, Xls("b.xlsx", {"X01", "", "新棉袄", "", "外套", "", "", "", "", "件", "150"}), False)
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='X01'"), [Is].EqualTo(199D), String.Join("|", Fz.Msgs))
        Import(M, Xls("c.xlsx", {"X01", "", "新棉袄", "", "外套", "", "", "", "", "件", "150"}), True)
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='X01'"), [Is].EqualTo(150D), String.Join("|", Fz.Msgs))
        Assert.That(Fz.Q("select 商品名称 from 新商品信息 where 商品编号='X01'"), [Is].EqualTo("新棉袄"))
        ' After three imports of one code, exactly one row exists, so overwriting updates the row
        ' rather than adding a new one.
        Assert.That(N("select count(*) from 新商品信息"), [Is].EqualTo(1D))
    End Sub

    <Test> Public Sub Export_Product_List_To_Excel()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫")
        Dim F = FzMain.Click_Open(Of frmDoc_Find)(M.商品查询ToolStripMenuItem)
        F.BtnFind.PerformClick() : Fz.Pump(50)
        Dim Fn = IO.Path.Combine(Fz.DbDir, "out.xls")
        Modal(Sub(D)
                  ' The frmprndgv form is handled by its quick Excel export and then closed. Every
                  ' other form is passed to Pick_File with the target path.
                  If TypeOf D Is frmprndgv Then
                      CType(D, frmprndgv).Excel快速导出.PerformClick() : D.Close()
                  Else
                      Pick_File(D, Fn)
                  End If
              End Sub)
        Fz.Answers.Enqueue(DialogResult.No)
        F.BtnPrn.PerformClick() : Fz.Pump(50)
        Assert.That(IO.File.Exists(Fn), [Is].True, String.Join("|", Fz.Msgs))
        Using Fs As New IO.FileStream(Fn, IO.FileMode.Open)
            Dim Sh = New NPOI.HSSF.UserModel.HSSFWorkbook(Fs).GetSheetAt(0)
            ' LastRowNum is zero-based, hence the + 1. All cell texts are flattened into one list,
            ' so the asserts ignore position.
            Dim Cells = Enumerable.Range(0, Sh.LastRowNum + 1).SelectMany(Function(r) Sh.GetRow(r).Cells.Select(Function(c) c.ToString)).ToList
            Assert.That(Cells, Does.Contain("商品编号"))
            Assert.That(Cells, Does.Contain("A001"))
            Assert.That(Cells, Does.Contain("衬衫"))
        End Using
    End Sub

    <Test> Public Sub Remembered_Customer_And_Supplier_Prices()
        Category("上衣")
        CNmain.RunSql("insert into 客户信息 (客户编号,客户) values ('K01','甲商行')")
        CNmain.RunSql("insert into 供应商信息 (供应商编号,供应商) values ('G01','乙厂')")
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of FrmDOC)(M.商品档案ToolStripMenuItem)
        F.TxtSpbh.Text = "A001" : F.Txtspmc.Text = "衬衫" : F.CmbLb.Text = "上衣"
        ' The counters let the first appearance of each price dialog save a price. Any later
        ' appearance is closed through Btnclose without saving.
        Dim Kh = 0, Gys = 0
        Modal(Sub(D)
                  If TypeOf D Is frmDoc_khjg Then
                      Kh += 1
                      If Kh > 1 Then Clk(CType(D, frmDoc_khjg).Btnclose) : Return
                      CType(D, frmDoc_khjg).Uc_kh1.SetBh("K01") : CType(D, frmDoc_khjg).Txtdj.Text = "66"
                      Clk(CType(D, frmDoc_khjg).Btnsave)
                  ElseIf TypeOf D Is frmDoc_gysjg Then
                      Gys += 1
                      If Gys > 1 Then Clk(CType(D, frmDoc_gysjg).Btnclose) : Return
                      CType(D, frmDoc_gysjg).Uc_Gys1.SetBh("G01") : CType(D, frmDoc_gysjg).Txtdj.Text = "41"
                      Clk(CType(D, frmDoc_gysjg).Btnsave)
                  End If
              End Sub)
        ' Both price buttons are clicked before BtnAdd, so the prices are expected to be stored
        ' together with the new product.
        Clk(F.Btnkhjg_add) : Clk(F.Btngysjg_add)
        F.BtnAdd.PerformClick() : Fz.Pump(50)
        Assert.That(N("select 单价 from wj批发单价 where 商品编号='A001' and 客户编号='K01'"), [Is].EqualTo(66D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 单价 from wj进货单价 where 商品编号='A001' and 供应商编号='G01'"), [Is].EqualTo(41D))
        Dim SP As New Class_SP
        Assert.That(SP.Get_kh_dj("A001", "K01", "批发价"), [Is].EqualTo(66D))
        Assert.That(SP.Get_Gys_dj("A001", "G01", "进货价"), [Is].EqualTo(41D))
    End Sub

    <Test> Public Sub Product_Window_Shows_Stock_By_Colour_And_Size()
        Category("上衣")
        Dim M = FzMain.Main()
        Dim F = AddSp(M, "A001", "衬衫")
        Call New Class_SP().SP_Set_QCSL("A001", "总仓", "统色", "统码", 5)
        F.Load_Spxx("A001", True)
        ' Every cell's FormattedValue is collected, so the check does not depend on column layout.
        ' The 5 may be formatted as 5 or with decimals.
        Dim Vals = F.DgvYsCm.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) "" & c.FormattedValue)).ToList
        Assert.That(Vals, Does.Contain("统色"))
        Assert.That(Vals.Any(Function(v) v.Trim = "5" OrElse v.Trim.StartsWith("5.")), [Is].True, String.Join(",", Vals))
    End Sub
    <Test> Public Sub Sheet_Written_By_Export_Reads_Back()
        Dim Dt As New DataTable
        Dt.Columns.Add("商品编号") : Dt.Columns.Add("商品名称") : Dt.Columns.Add("零售价")
        Dt.Rows.Add("A001", "衬衫", "99")
        Dim Fn = IO.Path.Combine(Fz.DbDir, "rt.xls")
        Assert.That(WindowsApplication1.ExcelProc.ReadDataTableToExcel(Dt, "", Fn), [Is].EqualTo(Fn))
        Dim Back = WindowsApplication1.ExcelProc.ReadExcelToDatatable(Fn)
        Assert.That(Back, [Is].Not.Null, String.Join("|", Fz.Msgs))
        Assert.That(Back.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName), [Is].EqualTo({"商品编号", "商品名称", "零售价"}))
        ' All three values come back as strings, including 99.
        Assert.That(Back.Rows(0).ItemArray, [Is].EqualTo({"A001", "衬衫", "99"}))
    End Sub
    <Test> Public Sub Search_Conditions_Saved_And_Used_By_Product_Search()
        Category("上衣")
        Dim M = FzMain.Main()
        AddSp(M, "A001", "衬衫")
        Dim S = FzMain.Click_Open(Of frmset)(M.系统设置ToolStripMenuItem1)
        S.Set_CurFrm(S.btnSet_Sp_Find)
        Dim F = S.panset.Controls.OfType(Of FrmSet_sp_find).First
        F.Chkspbh.Checked = False : F.Chktxm.Checked = False : F.chkpy.Checked = False : F.chkname.Checked = False
        F.BtnOk.PerformClick()
        Assert.That(Fz.Msgs.Last, Does.Contain("至少需要选中一个筛选条件"))
        F.chkname.Checked = True : F.optname_0.Checked = True : F.chkjg_lsj.Checked = True
        F.BtnOk.PerformClick()
        Assert.That(Fz.Msgs.Last, Does.Contain("保存成功"), String.Join("|", Fz.Msgs))
        ' These values differ from the saved choices, so the asserts pass only if read_gsxx
        ' replaces them with what BtnOk saved.
        LOC_Int_find_name_mode = 1 : LOC_Int_find_spbh = 1
        read_gsxx()
        Dim Hits = Function(T As String) N("select count(*) from 新商品信息 where " & OC_Get_find_sqlstr(T))
        Assert.That(Hits("衬衫"), [Is].EqualTo(1D))
        Assert.That(Hits("衬"), [Is].EqualTo(0D), "exact name match")
        Assert.That(Hits("A001"), [Is].EqualTo(0D), "code not searched")
        ' 99 is A001's retail price, taken from AddSp's default.
        Assert.That(Hits("99"), [Is].EqualTo(1D), "retail price searched")
    End Sub
    ''' <summary>
    ''' Writes a product and 5 units of 总仓 stock directly into the tables, with colour 均色 and size
    ''' 均码, without opening a window.
    ''' </summary>
    Private Sub Mk_Sp(ByVal Spbh As String)
        CNmain.RunSql("insert into 新商品信息 (商品编号,商品名称,颜色组,尺码组,颜色,尺码,零售价,会员价,零售折扣,成本单价,单位,使用) values ('" & Spbh & "','品" & Spbh & "','均色','均码','均色','均码',10,9,1,5,'件',1)")
        CNmain.RunSql("insert into spyscmb (仓库,商品编号,颜色,尺码,数量) values ('总仓','" & Spbh & "','均色','均码',5)")
    End Sub

    <Test> Public Sub Single_Select_Loads_Record_And_Multi_Select_Rings_Up()
        Mk_Sp("A001") : Mk_Sp("A002")
        Dim M = FzMain.Main()
        Dim D = FzMain.Click_Open(Of FrmDOC)(M.商品档案ToolStripMenuItem)
        ' A00 is a prefix of both codes. The handler picks A002 in the search window through
        ' BtnSelect_Sp_1.
        D.TxtSpbh.Text = "A00"
        Modal(Sub(W)
                  Dim F = CType(W, frmDoc_Find)
                  F.DGV.CurrentCell = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("商品编号").Value) = "A002").Cells("商品编号")
                  Clk(F.BtnSelect_Sp_1)
              End Sub)
        Clk(D.BtnSelect_spbh) : Fz.Pump(50)
        Assert.That(D.Txtspmc.Text, [Is].EqualTo("品A002"), String.Join("|", Fz.Msgs))
        Dim Q = FzMain.Click_Open(Of frmqt)(M.前台零售ToolStripMenuItem1)
        Modal(Sub(W)
                  Dim F = CType(W, frmDoc_Find)
                  F.BtnFind.PerformClick()
                  ' The first press comes before any row is ticked and is expected to produce
                  ' 请先选择表格中的商品. The second press comes after every row's 选取 is ticked.
                  Clk(F.BtnSelect_Sp_2)
                  For Each R As DataGridViewRow In F.DGV.Rows : R.Cells("选取").Value = True : Next
                  Clk(F.BtnSelect_Sp_2)
              End Sub)
        Clk(Q.btndoc_find) : Fz.Pump(50)
        Assert.That(Fz.Msgs, Has.Some.Contains("请先选择表格中的商品"))
        Assert.That(Q.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("商品编号").Value)), [Is].EquivalentTo({"A001", "A002"}), String.Join("|", Fz.Msgs))
    End Sub
    <Test> Public Sub Picture_And_Branch_Price_Saved_With_Product()
        Category("上衣")
        CNmain.RunSql("insert into 门店信息 (名称,编号,顺序) values ('东店','02',2)")
        ' The flag and the 东店 row are set before the window opens, and the test then expects a 东店
        ' row in DGVStoreNamejg.
        LOA_Int_FDJG_Use = 1
        Dim Png = IO.Path.Combine(Fz.DbDir, "p.png")
        Using B As New Drawing.Bitmap(4, 4) : B.Save(Png, Drawing.Imaging.ImageFormat.Png) : End Using
        Dim M = FzMain.Main()
        Dim F = FzMain.Click_Open(Of FrmDOC)(M.商品档案ToolStripMenuItem)
        Modal(Sub(D) Pick_File(D, Png))
        Clk(F.btnpic_select) : Fz.Pump(50)
        Assert.That(F.picsp.Image, [Is].Not.Null, String.Join("|", Fz.Msgs))
        Dim R = F.DGVStoreNamejg.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("门店名称").Value) = "东店")
        R.Cells("有效").Value = True : R.Cells("零售价").Value = 80D
        F.TxtSpbh.Text = "A001" : F.Txtspmc.Text = "衬衫" : F.CmbLb.Text = "上衣" : F.Txtlsj.Text = "99" : F.Txtjhj.Text = "50"
        F.BtnAdd.PerformClick() : Fz.Pump(50)
        Assert.That(N("select count(*) from 新商品图片 where 商品编号='A001'"), [Is].EqualTo(1D), String.Join("|", Fz.Msgs))
        Assert.That(N("select 零售价 from 分店价格表 where 商品编号='A001' and 门店名称='东店' and 有效=true"), [Is].EqualTo(80D))
        Dim Png2 = IO.Path.Combine(Fz.DbDir, "p2.png")
        ' The second picture is larger and has a red pixel, so its file differs from the first.
        ' The stored length is compared with this file's size.
        Using B As New Drawing.Bitmap(40, 40) : B.SetPixel(1, 1, Drawing.Color.Red) : B.Save(Png2, Drawing.Imaging.ImageFormat.Png) : End Using
        F.Load_Spxx("A001", True)
        Modal(Sub(D) Pick_File(D, Png2))
        Clk(F.btnpic_select) : Fz.Pump(50)
        F.BtnChg.PerformClick() : Fz.Pump(50)
        Assert.That(N("select length(图片) from 新商品图片 where 商品编号='A001'"), [Is].EqualTo(CDec(New IO.FileInfo(Png2).Length)), String.Join("|", Fz.Msgs))
    End Sub

    <Test> Public Sub Colour_Size_Codes_Load_Beside_A_Stored_Row_Without_Colour()
        Category("上衣")
        Dim F = AddSp(FzMain.Main(), "A001", "衬衫")
        Dim Ys = CStr(Fz.Q("select 颜色 from spysz where 名称='A001'")), Cm = CStr(Fz.Q("select 尺码 from spcmz where 名称='A001'"))
        ' The row with a null colour is inserted before the complete row. Column Cm of the grid's
        ' first row is expected to show Z1.
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('Z0','A001',null,'" & Cm & "')")
        CNmain.RunSql("insert into spyscmzjm (助记码,商品编号,颜色,尺码) values ('Z1','A001','" & Ys & "','" & Cm & "')")
        F.Load_Spxx("A001", True) : Fz.Pump(50)
        Assert.That(F.DGVyscmzjm.Rows(0).Cells(Cm).Value, [Is].EqualTo("Z1"), String.Join("|", Fz.Msgs))
    End Sub
End Class
