Imports System.Windows.Forms
Imports NUnit.Framework
Imports WindowsApplication1
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>Product entry windows that no menu opens (grid entry, style number entry, numbering rule, the entry bar).</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class EntryTests
    ''' <summary>
    ''' Only Fz.Start runs here. Each test builds its own categories, products and windows instead
    ''' of relying on shared setup data.
    ''' </summary>
    <SetUp> Public Sub SetUp()
        Fz.Start()
    End Sub
    <TearDown> Public Sub TearDown()
        Fz.Stop()
    End Sub

    Private Function N(ByVal Sql As String) As Decimal
        Dim V = Fz.Q(Sql)
        ' DBNull and Nothing read as 0, so count and price queries can be compared as Decimals
        ' without a null check.
        Return If(V Is Nothing OrElse IsDBNull(V), 0D, CDec(V))
    End Function
    Private Function M() As String
        Return String.Join("|", Fz.Msgs)
    End Function
    Private Sub Category(ByVal Mc As String)
        ' The category is inserted at order 1, level 1, for 商品. SysVal_read("商品") is called before
        ' any window that lists categories is built.
        CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (1,'" & Mc & "',1,'商品')")
        SysVal_read("商品")
    End Sub
    ''' <summary>Types a value into a grid cell as a user does: enter the cell, edit, leave it (validation runs).</summary>
    Private Sub Cell(ByVal G As DataGridView, ByVal Row As Integer, ByVal Col As String, ByVal V As String)
        ' Moving onto the cell and calling BeginEdit(True) gives an editing control whose Text can
        ' be set.
        G.CurrentCell = G.Rows(Row).Cells(Col)
        G.BeginEdit(True)
        G.EditingControl.Text = V
        ' Marking the cell dirty makes the grid treat the typed text as a change to commit.
        G.NotifyCurrentCellDirty(True)
        ' Moving to 序号 in the same row ends the edit, so the grid's end-edit and validation
        ' handlers run as when a user leaves the cell. Every grid this is used on needs a 序号
        ' column.
        G.CurrentCell = G.Rows(Row).Cells("序号")
        Fz.Pump(20)
    End Sub

    <Test> Public Sub Grid_Entry_Adds_And_Changes_Products()
        Category("上衣") : Mk_Sp("A001")
        Dim F As New frmdoc_table_input
        F.Show() : Fz.Pump()
        ' Row 0 becomes T001 衬衫 件 上衣 with retail price 88. Row 1 becomes T002 in the category 裤子,
        ' which does not exist yet.
        Cell(F.DGV, 0, "商品编号", "T001") : Cell(F.DGV, 0, "商品名称", "衬衫") : Cell(F.DGV, 0, "单位", "件")
        Cell(F.DGV, 0, "类别", "上衣") : Cell(F.DGV, 0, "零售价", "88")
        Cell(F.DGV, 1, "商品编号", "T002") : Cell(F.DGV, 1, "商品名称", "长裤") : Cell(F.DGV, 1, "单位", "条")
        Fz.Answers.Enqueue(DialogResult.Yes) ' 类别 裤子 is new: add it
        Cell(F.DGV, 1, "类别", "裤子")
        F.BtnSave.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.EqualTo("保存完成！"), M)
        Assert.That(N("select 零售价 from 新商品信息 where 商品编号='T001' and 商品名称='衬衫' and 类别='上衣'"), [Is].EqualTo(88D))
        Assert.That(Fz.Q("select 类别 from 新商品信息 where 商品编号='T002'"), [Is].EqualTo("裤子"))
        Assert.That(N("select count(*) from 类别 where 类别='裤子' and 项目='商品'"), [Is].EqualTo(1D))
        ' change: search, edit the name, save under the stored key
        F.BtnFind.PerformClick() : Fz.Pump()
        ' The search reloads the grid, so the row index of T001 is looked up again instead of
        ' assumed.
        Dim R = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("商品编号").Value = "T001").Index
        ' The code of the loaded row changes from T001 to T009. The save must update the stored
        ' product, so T001 disappears rather than a new row being added.
        Cell(F.DGV, R, "商品名称", "短衬衫") : Cell(F.DGV, R, "商品编号", "T009") : Cell(F.DGV, R, "款号", "K9")
        Dim A = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(x) "" & x.Cells("商品编号").Value = "A001").Index
        Cell(F.DGV, A, "零售价", "120")
        Fz.Msgs.Clear()
        F.BtnSave.PerformClick() : Fz.Pump()
        Assert.That(Fz.Q("select 商品名称 & '/' & 款号 from 新商品信息 where 商品编号='T009'"), [Is].EqualTo("短衬衫/K9"), M)
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='T001'"), [Is].EqualTo(0D))
        ' A001 changes only its retail price to 120. Its 颜色组 and 尺码组, set to A001 by Mk_Sp, must
        ' remain.
        Assert.That(Fz.Q("select 零售价 & '/' & 颜色组 & '/' & 尺码组 from 新商品信息 where 商品编号='A001'"), [Is].EqualTo("120/A001/A001"), "groups kept")
    End Sub

    <Test> Public Sub Numbering_Rule_Saved_And_Read_At_Start()
        Dim F As New FrmSet_Doc_Spbh_Auto
        F.Show() : Fz.Pump()
        F.chkSPBH_Auto.Checked = True : F.cmbbh1.Text = "固定值" : F.txtbh1_text.Text = "XY"
        F.txtbh2_text.Text = "26" : F.Nudbh3_lenger.Value = 5
        F.BtnSave.PerformClick() : Fz.Pump()
        ' The globals are zeroed before Read_sysinfo, so the assertions pass only if the values
        ' are read back from storage and not left over from the save.
        LOA_SPBH_Auto = 0 : LOA_SPBH_Auto_1_type = "" : LOA_SPBH_Auto_1_type_text = "" : LOA_SPBH_Auto_3_lenger = 0
        Read_sysinfo()
        Assert.That(LOA_SPBH_Auto, [Is].Not.EqualTo(0), M)
        Assert.That({LOA_SPBH_Auto_1_type, LOA_SPBH_Auto_1_type_text, LOA_SPBH_Auto_2_text}, [Is].EqualTo({"固定值", "XY", "26"}))
        Assert.That(LOA_SPBH_Auto_3_lenger, [Is].EqualTo(5))
        Dim G As New FrmSet_Doc_Spbh_Auto
        G.Show() : Fz.Pump()
        ' A fresh window must load the saved rule: auto numbering on, the text panel shown and the
        ' category panel hidden, for 固定值.
        Assert.That({G.chkSPBH_Auto.Checked, G.pantext.Visible, G.panlb.Visible}, [Is].EqualTo({True, True, False}), G.cmbbh1.Text & "/" & G.txtbh1_text.Text)
    End Sub
    ''' <summary>Presses a key in a control (its KeyDown handlers run).</summary>
    Private Sub Key(ByVal C As Control, ByVal K As Keys)
        ' The method is looked up on Control, but Invoke dispatches virtually, so an override in
        ' the control's own type still runs.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, New Object() {New KeyEventArgs(K)})
        Fz.Pump(50)
    End Sub
    Private Sub Mk_Sp(ByVal Spbh As String, Optional ByVal Khao As String = "")
        ' Each product gets 颜色组 and 尺码组 named after its own code, with 零售价 100, 批发价 80, 进货价 50 and
        ' 会员价 90. These are the prices the entry-bar tests expect for each price source.
        CNmain.RunSql("insert into 新商品信息 (商品编号,款号,商品名称,类别,颜色组,尺码组,零售价,批发价,进货价,会员价,零售折扣,单位,使用,删除,停用) values ('" & Spbh & "','" & Khao & "','品" & Spbh & "','上衣','" & Spbh & "','" & Spbh & "',100,80,50,90,1,'件',1,0,0)")
        ' The matching group rows give the product the single colour 均色 and the single size 均码.
        CNmain.RunSql("insert into spysz (名称,颜色) values ('" & Spbh & "','均色')")
        CNmain.RunSql("insert into spcmz (名称,尺码) values ('" & Spbh & "','均码')")
    End Sub
    ''' <summary>The entry bar on a plain form, set up as a document sets it; each hand-on is copied into Got.</summary>
    Private Function Host(ByVal DjType As String, ByVal Got As List(Of _Ret_Input_Val)) As UC_input_key
        Dim F As New Form With {.Width = 900, .Height = 200}
        Dim U As New UC_input_key With {.Dock = DockStyle.Top}
        F.Controls.Add(U)
        ' The bar is set for the given document type, no partner, warehouse 总仓 and grid name
        ' "DGV", though the host form has no grid.
        U.Set_Windows_state(DjType) : U.Set_Dwbh = "" : U.Set_CKname("总仓") : U.Set_DGV_name("DGV")
        AddHandler U.KeyDown, Sub(s, e)
                                  ' Only KeyDown calls with Nothing as the event args are treated
                                  ' as a hand-on. Ret_Input_Val entries with an empty spbh are
                                  ' skipped, so Got collects just the real lines.
                                  If e Is Nothing AndAlso Ret_Input_Val IsNot Nothing Then Got.AddRange(Ret_Input_Val.Where(Function(x) x.spbh <> ""))
                              End Sub
        F.Show() : Fz.Pump()
        Return U
    End Function

    <Test> Public Sub Entry_Bar_Hands_On_Code_Quantity_And_Price()
        Mk_Sp("A001")
        Dim Got As New List(Of _Ret_Input_Val)
        Dim U = Host(YwDj_Type.Pf_zsd, Got)
        U.TxtSpbh.Text = "A001" : Key(U.TxtSpbh, Keys.Enter)
        ' Entering A001 on a wholesale bar fills the price with 批发价 80.
        Assert.That(CDec(U.txtdj.Text), [Is].EqualTo(80D), M)
        U.Txtsl.Text = "3" : Key(U.Txtsl, Keys.Enter)
        U.Btnok.PerformClick() : Fz.Pump()
        Assert.That(Got.Count, [Is].EqualTo(1), M)
        Assert.That({Got(0).spbh, Got(0).sl.ToString("0"), Got(0).Dj.ToString("0")}, [Is].EqualTo({"A001", "3", "80"}), M)
        ' After OK the code box is cleared, ready for the next entry.
        Assert.That(U.TxtSpbh.Text, [Is].EqualTo(""))
        ' by barcode
        CNmain.RunSql("update 新商品信息 set 条形码='6900001' where 商品编号='A001'")
        U.TxtSpbh.Text = "6900001" : Key(U.TxtSpbh, Keys.Enter)
        U.Txtsl.Text = "1" : U.Btnok.PerformClick() : Fz.Pump()
        ' The barcode resolves to A001, and Got keeps both hand-ons in order: 3 units, then 1.
        Assert.That(Got.Select(Function(x) x.spbh & "=" & x.sl.ToString("0")), [Is].EqualTo({"A001=3", "A001=1"}), M)
    End Sub
    Private Sub YsCm()
        ' The colour codes are 01 红色 and 02 蓝色, and the sizes S and M. A style number then forms
        ' product codes as style + colour code + size, so K01 in 红色 size S gives K0101S.
        CNmain.RunSql("insert into 颜色尺码表 (项目,编号,名称,顺序) values ('颜色','01','红色',1),('颜色','02','蓝色',2),('尺码','S','S',1),('尺码','M','M',2)")
        SysVal_read("颜色") : SysVal_read("尺码")
    End Sub
    ''' <summary>Each modal form is handed once to H, outside the answering timer.</summary>
    Private Sub Modal(Of T As Form)(ByVal H As Action(Of T))
        Dim Seen As New HashSet(Of Form)
        ' Fz.OnDialog is replaced, so only forms of type T get the handler, each once.
        Fz.OnDialog = Sub(F)
                          If TypeOf F Is T AndAlso Seen.Add(F) Then F.BeginInvoke(New MethodInvoker(Sub()
                                                                                                        Try
                                                                                                            ' The handler runs through BeginInvoke on the form's
                                                                                                            ' thread. An exception is logged as "handler: ..."
                                                                                                            ' and the form closed, so a modal left open cannot
                                                                                                            ' block the test.
                                                                                                            H(CType(F, T))
                                                                                                        Catch ex As Exception
                                                                                                            Fz.Msgs.Add("handler: " & ex.Message) : F.Close()
                                                                                                        End Try
                                                                                                    End Sub))
                      End Sub
    End Sub

    <Test> Public Sub Style_Number_Grid_Creates_Products_And_Hands_On_Lines()
        Category("上衣") : YsCm()
        Dim Got As New List(Of _Ret_Input_Val)
        Dim U = Host(YwDj_Type.Jh_zsd, Got)
        ' Style-number mode opens frmdoc_Yw_add when a style is entered. The handler fills it for
        ' 夹克 at 进货价 60 with new products allowed.
        U.btnmode_khao.PerformClick()
        Modal(Of frmdoc_Yw_add)(Sub(D)
                                    D.Txtspmc.Text = "夹克" : D.CmbLb.Text = "上衣" : D.Txtjhj.Text = "60" : D.chknewAddSp.Checked = True
                                    D.DGV.Rows(0).Cells("颜色").Value = "红色"
                                    D.DGV.Rows(0).Cells("S").Value = "2" : D.DGV.Rows(0).Cells("M").Value = "3"
                                    D.BtnOk.PerformClick()
                                    If D.Visible Then D.Close()
                                End Sub)
        Fz.Answers.Enqueue(DialogResult.Yes) ' 款号 K01 is new: go on
        U.txtkhao.Text = "K01" : Key(U.txtkhao, Keys.Enter)
        ' Sizes S = 2 and M = 3 in 红色 become two lines, K0101S and K0101M, both at 60. Both
        ' products are created under style K01.
        Assert.That(Got.Select(Function(x) x.spbh & "=" & x.sl.ToString("0") & "@" & x.Dj.ToString("0")), [Is].EqualTo({"K0101S=2@60", "K0101M=3@60"}), M)
        Assert.That(N("select count(*) from 新商品信息 where 款号='K01' and 颜色='红色' and 商品名称='夹克' and 类别='上衣'"), [Is].EqualTo(2D), M)
        Assert.That(Fz.Q("select 尺码 from 新商品信息 where 商品编号='K0101M'"), [Is].EqualTo("M"))
        ' the style again, listing only the colours and sizes it has
        Got.Clear()
        Modal(Of frmdoc_Yw_add)(Sub(D)
                                    ' optdisp_use lists only the colour and size products the
                                    ' style already has. Only K0101M is given quantity 5, so just
                                    ' that one line is handed on.
                                    D.optdisp_use.Checked = True
                                    D.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("商品编号").Value) = "K0101M").Cells("数量").Value = 5D
                                    D.BtnOk.PerformClick()
                                    If D.Visible Then D.Close()
                                End Sub)
        U.txtkhao.Text = "K01" : Key(U.txtkhao, Keys.Enter)
        Assert.That(Got.Select(Function(x) x.spbh & "=" & x.sl.ToString("0")), [Is].EqualTo({"K0101M=5"}), M)
    End Sub
    ''' <summary>The style-number window with its grid rows set (colour, size); returns it shown.</summary>
    Private Function Khao_Window(ByVal Khao As String, ByVal ParamArray Rows()() As String) As frmdoc_khao
        ' The style is typed and entered first, so the grid rows exist before the shared name,
        ' category, retail price and auto-code option are set. Each entry of Rows is then a colour
        ' and size pair for that grid row.
        Dim F As New frmdoc_khao(Khao)
        F.Show() : Fz.Pump()
        F.txtKhao.Text = Khao : Key(F.txtKhao, Keys.Enter)
        F.Txtspmc.Text = "夹克" : F.CmbLb.Text = "上衣" : F.Txtlsj.Text = "199"
        F.chkauto_newspbh.Checked = True
        For i = 0 To Rows.Length - 1
            F.DGV.Rows(i).Cells("颜色").Value = Rows(i)(0) : F.DGV.Rows(i).Cells("尺码").Value = Rows(i)(1)
        Next
        Return F
    End Function

    <Test> Public Sub Style_Window_Adds_Colour_Size_Products()
        Category("上衣") : YsCm()
        Dim F = Khao_Window("K02", {"红色", "S"}, {"蓝色", "M"})
        ' Row 1 is 蓝色 (code 02) size M, so the generated code is K02 + 02 + M = K0202M.
        Assert.That(F.DGV.Rows(1).Cells("商品编号").Value, [Is].EqualTo("K0202M"))
        Fz.Answers.Enqueue(DialogResult.Yes) ' 您确认要保存吗?
        F.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(F.DialogResult, [Is].EqualTo(DialogResult.OK), M)
        Assert.That(N("select count(*) from 新商品信息 where 款号='K02' and 商品名称='夹克' and 零售价=199"), [Is].EqualTo(2D), M)
        Assert.That(Fz.Q("select 颜色 & '/' & 尺码 from 新商品信息 where 商品编号='K0201S'"), [Is].EqualTo("红色/S"))
        ' Each new product also gets its own colour group row, named after the product code.
        Assert.That(Fz.Q("select 颜色 from spysz where 名称='K0202M'"), [Is].EqualTo("蓝色"))
        ' loaded again, the style lists its two products
        Dim G As New frmdoc_khao("K02")
        G.Show() : Fz.Pump()
        G.txtKhao.Text = "K02" : Key(G.txtKhao, Keys.Enter)
        ' Reloading lists the style's two products under 原商品编号, in any order.
        Assert.That(G.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) "" & r.Cells("原商品编号").Value).Where(Function(x) x <> ""), [Is].EquivalentTo({"K0201S", "K0202M"}))
        ' a change of the shared price goes to every product of the style
        G.Txtlsj.Text = "188"
        Fz.Answers.Enqueue(DialogResult.Yes)
        G.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(N("select count(*) from 新商品信息 where 款号='K02' and 零售价=188"), [Is].EqualTo(2D), M)
        ' a change in the product window keeps the style, colour and size
        Dim D = FzMain.Click_Open(Of FrmDOC)(FzMain.Main().商品档案ToolStripMenuItem)
        ' Loading K0202M in the product window and changing only its retail price must keep its
        ' style, colour and size.
        D.Load_Spxx("K0202M", True) : D.Txtlsj.Text = "170"
        D.BtnChg.PerformClick() : Fz.Pump()
        Assert.That(Fz.Q("select 零售价 & '/' & 款号 & '/' & 颜色 & '/' & 尺码 from 新商品信息 where 商品编号='K0202M'"), [Is].EqualTo("170/K02/蓝色/M"), M)
    End Sub

    <Test> Public Sub Grid_Refuses_Duplicate_Code_Or_Half_Rows_And_Saves_Nothing()
        Category("上衣") : Mk_Sp("A001")
        Dim F As New frmdoc_table_input
        F.Show() : Fz.Pump()
        Cell(F.DGV, 0, "商品编号", "T001") : Cell(F.DGV, 0, "商品名称", "衬衫") : Cell(F.DGV, 0, "单位", "件") : Cell(F.DGV, 0, "类别", "上衣")
        ' Row 1 reuses the existing code A001. The save must report "A001 已存在", and T001 from row
        ' 0 must not be saved either.
        Cell(F.DGV, 1, "商品编号", "A001") : Cell(F.DGV, 1, "商品名称", "重复") : Cell(F.DGV, 1, "单位", "件") : Cell(F.DGV, 1, "类别", "上衣")
        F.BtnSave.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.Contains("A001 已存在"), M)
        Assert.That(N("select count(*) from 新商品信息 where 商品编号='T001' or 商品名称='重复'"), [Is].EqualTo(0D), "whole save rolled back")
        Fz.Msgs.Clear()
        ' Row 1 now has a new code but no name. The save must refuse row 2 as incomplete, leaving
        ' only Mk_Sp's A001 in the table.
        Cell(F.DGV, 1, "商品编号", "T002") : Cell(F.DGV, 1, "商品名称", "")
        F.BtnSave.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.StartsWith("第 2 行的商品编号 、商品名称没有录入完整！"), M)
        Assert.That(N("select count(*) from 新商品信息"), [Is].EqualTo(1D))
    End Sub

    <Test> Public Sub Style_Window_Refuses_Repeated_Colour_Size_And_Taken_Code()
        Category("上衣") : YsCm() : Mk_Sp("K0302M")
        ' Both rows are 红色 S, so the save must report rows 1 and 2 as repeating each other.
        Dim F = Khao_Window("K03", {"红色", "S"}, {"红色", "S"})
        F.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.EqualTo("第:1 行的颜色尺码 与 第:2行的重复了!"), M)
        ' Changing row 2 to 蓝色 M yields K0302M, which Mk_Sp already created. That row must be
        ' refused and nothing saved under style K03.
        F.DGV.Rows(1).Cells("颜色").Value = "蓝色" : F.DGV.Rows(1).Cells("尺码").Value = "M"
        Fz.Msgs.Clear()
        F.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.EqualTo("第:2 行的商品编号:K0302M已存在,不可以重复!"), M)
        Assert.That(N("select count(*) from 新商品信息 where 款号='K03'"), [Is].EqualTo(0D))
    End Sub

    <Test> Public Sub Count_Window_Refuses_Unknown_Colour_Size_Unless_New_Products_Allowed()
        Category("上衣") : YsCm()
        ' The window opens for style K04 on a wholesale bill in 总仓, with new products not allowed.
        Dim D As New frmdoc_Yw_add("K04", YwDj_Type.Pf_zsd, False, "总仓")
        D.Show() : Fz.Pump()
        D.Txtspmc.Text = "夹克" : D.CmbLb.Text = "上衣" : D.chknewAddSp.Checked = False
        D.DGV.Rows(0).Cells("颜色").Value = "蓝色" : D.DGV.Rows(0).Cells("M").Value = "4"
        D.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.EqualTo("颜色:蓝色 , 尺码:M对应的商品编号:K0402M 不存在,不可以操作!"), M)
        ' The refused OK must hand on nothing (Innum -1) and create no product.
        Assert.That(D.Innum, [Is].EqualTo(-1))
        Assert.That(N("select count(*) from 新商品信息"), [Is].EqualTo(0D))
    End Sub

    <Test> Public Sub Count_Window_OK_Again_After_A_Refusal_Hands_On_Each_Line_Once()
        Category("上衣") : YsCm() : Mk_Sp("K0401S", "K04")
        Dim D As New frmdoc_Yw_add("K04", YwDj_Type.Pf_zsd, False, "总仓")
        D.Show() : Fz.Pump()
        D.Txtspmc.Text = "夹克" : D.CmbLb.Text = "上衣" : D.chknewAddSp.Checked = False
        ' Row 0 is the existing K0401S with quantity 2. Row 1 is 蓝色 M, which would be the new
        ' K0402M, with quantity 4.
        D.DGV.Rows(0).Cells("颜色").Value = "红色" : D.DGV.Rows(0).Cells("S").Value = "2"
        D.DGV.Rows(1).Cells("颜色").Value = "蓝色" : D.DGV.Rows(1).Cells("M").Value = "4"
        D.BtnOk.PerformClick() : Fz.Pump()
        Assert.That(Fz.Msgs, Has.Some.EqualTo("颜色:蓝色 , 尺码:M对应的商品编号:K0402M 不存在,不可以操作!"), M)
        D.chknewAddSp.Checked = True
        D.BtnOk.PerformClick() : Fz.Pump()
        ' After allowing new products, the second OK must hold exactly the two lines, each once.
        ' Innum is the last index, so Take(Innum + 1) reads them.
        Assert.That(D.In_data.Take(CInt(D.Innum) + 1).Select(Function(x) x.spbh & "=" & x.sl.ToString("0")), [Is].EqualTo({"K0401S=2", "K0402M=4"}), M)
    End Sub

    <Test> Public Sub Grid_Saves_Stock_Lower_And_Upper_Limit_In_Their_Own_Fields()
        Category("上衣")
        Dim F As New frmdoc_table_input
        F.Show() : Fz.Pump()
        Cell(F.DGV, 0, "商品编号", "T001") : Cell(F.DGV, 0, "商品名称", "衬衫") : Cell(F.DGV, 0, "单位", "件") : Cell(F.DGV, 0, "类别", "上衣")
        ' The lower limit 5 and the upper limit 50 must land in 库存下限 and 库存上限 respectively.
        Cell(F.DGV, 0, "库存下限", "5") : Cell(F.DGV, 0, "库存上限", "50")
        F.BtnSave.PerformClick() : Fz.Pump()
        Assert.That(Fz.Q("select 库存下限 & '/' & 库存上限 from 新商品信息 where 商品编号='T001'"), [Is].EqualTo("5/50"), M)
    End Sub

    <Test> Public Sub FrmDOC_New_Code_Counts_Up_In_Category_Past_Taken_Codes()
        Category("上衣") : Mk_Sp("SP0009") : Mk_Sp("SP0010")
        ' SP0010 is moved to 裤子, so 上衣 holds only SP0009. The next code is still SP0011, because
        ' SP0010 is taken in another category.
        CNmain.RunSql("update 新商品信息 set 类别='裤子' where 商品编号='SP0010'")
        Dim Main = FzMain.Main()
        Dim D = FzMain.Click_Open(Of FrmDOC)(Main.商品档案ToolStripMenuItem)
        D.CmbLb.Text = "上衣"
        D.点击获取商品新的编号ToolStripMenuItem.PerformClick() : Fz.Pump()
        Assert.That(D.TxtSpbh.Text, [Is].EqualTo("SP0011"), M)
        ' with the menu option on, choosing the category fills the code of a product without a name
        If Not D.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked Then D.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.PerformClick()
        ' SelectedIndex is set to -1 first, so selecting 上衣 is a real change and the
        ' selection-change handling runs even if 上衣 was already chosen.
        D.TxtSpbh.Text = "" : D.CmbLb.SelectedIndex = -1 : D.CmbLb.SelectedItem = "上衣" : Fz.Pump()
        Assert.That(D.TxtSpbh.Text, [Is].EqualTo("SP0011"), M)
    End Sub

    <Test> Public Sub Price_Source_Customer_Rule_And_Remembered_Supplier_Price()
        Mk_Sp("A001")
        ' Customer C01 takes its price from 零售价 and does not put remembered prices first. G01 has
        ' a remembered 进货 price of 45 for A001.
        CNmain.RunSql("insert into 客户信息 (客户编号,客户,类别,单价取值,优先使用记忆的单价) values ('C01','甲','','零售价','否')")
        CNmain.RunSql("insert into wj进货单价 (供应商编号,商品编号,单价,数量,日期) values ('G01','A001',45,1,'2026-01-01')")
        Dim Got As New List(Of _Ret_Input_Val)
        Dim U = Host(YwDj_Type.Pf_zsd, Got)
        U.Set_Dwbh = "C01"
        U.TxtSpbh.Text = "A001" : Key(U.TxtSpbh, Keys.Enter)
        ' The customer rule gives 零售价 100 instead of the 批发价 80 the bar uses without a customer.
        Assert.That(CDec(U.txtdj.Text), [Is].EqualTo(100D), "customer's rule: retail price")
        U.会员价ToolStripMenuItem.PerformClick()
        Assert.That(CDec(U.txtdj.Text), [Is].EqualTo(90D), "chosen source: member price")
        Dim J = Host(YwDj_Type.Jh_zsd, Got)
        Modal(Of frmDoc_Find)(AddressOf Pick_All) ' a purchase lists even a single match
        J.Set_Dwbh = "G01"
        J.TxtSpbh.Text = "A001" : Key(J.TxtSpbh, Keys.Enter)
        Assert.That(CDec(J.txtdj.Text), [Is].EqualTo(45D), "remembered supplier price first")
        ' G02 has no remembered price, so the purchase bar falls back to 进货价 50.
        J.Set_Dwbh = "G02"
        J.TxtSpbh.Text = "A001" : Key(J.TxtSpbh, Keys.Enter)
        Assert.That(CDec(J.txtdj.Text), [Is].EqualTo(50D), "no memory: purchase price")
    End Sub

    ''' <summary>Ticks every row of the product finder and takes them.</summary>
    Private Sub Pick_All(ByVal F As frmDoc_Find)
        For Each R As DataGridViewRow In F.DGV.Rows : R.Cells("选取").Value = True : Next
        ' PerformClick does nothing when the button cannot be selected, for example while it is
        ' hidden. Calling OnClick through reflection raises Click in any case.
        F.BtnSelect_Sp_2.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.BtnSelect_Sp_2, {EventArgs.Empty})
    End Sub

    <Test> Public Sub Unknown_Code_Offers_New_Product_In_Purchase_Only()
        Dim Got As New List(Of _Ret_Input_Val)
        Dim J = Host(YwDj_Type.Jh_zsd, Got)
        ' A Yes is queued before the unknown code is entered on a purchase bar.
        Fz.Answers.Enqueue(DialogResult.Yes)
        J.TxtSpbh.Text = "NEW9" : Key(J.TxtSpbh, Keys.Enter)
        ' The only message is the add-product prompt. After it, a FrmDOC is open with NEW9 filled
        ' in, and nothing has been handed on.
        Assert.That(Fz.Msgs, [Is].EqualTo({"商品不存在，是否要添加新商品？"}))
        Dim D = Application.OpenForms.OfType(Of FrmDOC).FirstOrDefault
        Assert.That(D, [Is].Not.Null)
        Assert.That(D.TxtSpbh.Text, [Is].EqualTo("NEW9"))
        Assert.That(Got, [Is].Empty)
    End Sub

    <Test> Public Sub Picker_Lists_Matches_And_Returns_Chosen_Codes()
        Mk_Sp("A001") : Mk_Sp("A002") : Mk_Sp("B001")
        Dim Codes As String() = Nothing
        Modal(Of Frm_Input_Key_Fzb)(Sub(P)
                                        ' The picker was opened for "A00", so only A001 and A002
                                        ' are listed, not B001.
                                        Codes = P.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("商品编号").Value)).ToArray
                                        ' The selection is cleared first, so only row 1 (A002) is
                                        ' returned.
                                        P.DGV.ClearSelection() : P.DGV.Rows(1).Selected = True
                                        P.Btnok.PerformClick()
                                    End Sub)
        Dim F As New Frm_Input_Key_Fzb("A00", "总仓")
        Assert.That(F.ShowDialog(), [Is].EqualTo(DialogResult.OK), M)
        Assert.That(Codes, [Is].EqualTo({"A001", "A002"}))
        Assert.That(F.Get_Select_Sp, [Is].EqualTo({"A002"}))
    End Sub

    <Test> Public Sub Colour_Size_Grid_Setting_Saved_And_Applied()
        Dim Main = FzMain.Main()
        Dim D = FzMain.Click_Open(Of FrmDOC)(Main.商品档案ToolStripMenuItem)
        Modal(Of frmYsCm_Dgv_set)(Sub(S)
                                      S.nudwidth.Value = 80 : S.nudheigh.Value = 35
                                      S.Btnok.PerformClick()
                                  End Sub)
        ' The grid settings button is clicked through OnClick. The handler then sets column width
        ' 80 and row height 35.
        D.btnTableSet_zjm.GetType.GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D.btnTableSet_zjm, {EventArgs.Empty})
        Fz.Pump()
        Assert.That(D.DGVyscmzjm.Columns(1).Width, [Is].EqualTo(80), M)
        ' The globals are zeroed before read_gsxx, so the expected 80 and 35 must come back from
        ' storage.
        LOC_Int_DgvYsCm_Col_Width_Doc = 0 : LOC_Int_DgvYsCm_Row_Heigh_Doc = 0
        read_gsxx()
        Assert.That({LOC_Int_DgvYsCm_Col_Width_Doc, LOC_Int_DgvYsCm_Row_Heigh_Doc}, [Is].EqualTo({80, 35}))
    End Sub

    <Test> Public Sub Colour_Size_Dialog_Returns_One_Line_Per_Filled_Cell()
        Mk_Sp("A001")
        ' A001 now has two colours (红色 and 蓝色) and two sizes (S and M), so the dialog grid has two
        ' colour rows with S and M columns.
        CNmain.RunSql("update spysz set 颜色='红色|蓝色' where 名称='A001'")
        CNmain.RunSql("update spcmz set 尺码='S|M' where 名称='A001'")
        Modal(Of frmselect_ys_cm_sl_dj_zk)(Sub(D)
                                               ' Row 0 (红色) gets 2 in M, row 1 (蓝色) gets 3 in S,
                                               ' and the price is set to 70. Each filled cell comes
                                               ' back as one line at price 70.
                                               D.dgvyscm.Rows(0).Cells("M").Value = 2D : D.dgvyscm.Rows(1).Cells("S").Value = 3D
                                               D.txtdj.Text = "70"
                                               D.Btnok.PerformClick()
                                               If D.Visible Then D.Close()
                                           End Sub)
        Dim R = Select_YsCmSlDjZkHjhBz_From_Spbh(YwDj_Type.Pf_zsd, "多选", "", "表格", "A001", "总仓", True, False, True, True, False)
        Assert.That(R, [Is].Not.Null, M)
        Assert.That(R.Select(Function(x) x.spbh & "," & x.Ys & "," & x.Cm & "=" & x.sl.ToString("0") & "@" & x.Dj.ToString("0")), [Is].EquivalentTo({"A001,红色,M=2@70", "A001,蓝色,S=3@70"}))
    End Sub

    <Test> Public Sub Colour_Size_Dialog_Enter_On_Code_Shows_That_Products_Colours_And_Sizes()
        Mk_Sp("A002")
        CNmain.RunSql("update spysz set 颜色='红色|蓝色' where 名称='A002'")
        CNmain.RunSql("update spcmz set 尺码='S|M' where 名称='A002'")
        Dim Cols As String = ""
        Modal(Of frmselect_ys_cm_sl_dj_zk)(Sub(D)
                                               ' The dialog is opened for the unknown code NEW1.
                                               ' The handler then types A002, and the size columns
                                               ' must become A002's sizes, S then M.
                                               D.Txtspbh.Text = "A002" : Key(D.Txtspbh, Keys.Enter)
                                               Cols = String.Join(",", D.dgvyscm.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                                               D.Close()
                                           End Sub)
        Select_YsCmSlDjZkHjhBz_From_Spbh(YwDj_Type.Pf_zsd, "多选", "", "表格", "NEW1", "总仓", True, False, True, True, False)
        Assert.That(Cols, Does.Contain("S,M"), M)
    End Sub
End Class
