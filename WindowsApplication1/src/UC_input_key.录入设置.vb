' Handles the item-entry row of a document-entry user control: it reads and checks the typed item
' code, quantity, price, discount, shelf number and remark into Ret_Input_Val_TempSave, and moves
' focus between those boxes on Enter, Up and Down. Context-menu choices decide which optional
' panels are shown and how the price is filled in. Most choices are saved with
' write_gsxx_simp_para under a key picked from DjType, and each panel change ends with
' Set_Windows_Heigh resizing the control. Already_Find_spbh, DjType and the Loc_* setting fields
' are shared across these methods. Option Compare Text makes every string "=" and "<>" here
' case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Text
Imports WindowsApplication1.MyInData
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Fills Ret_Input_Val_TempSave in a fixed order: code, quantity, over-return check, price,
    ''' discount, shelf number, remark. It returns False with focus on the box to fix when the code
    ''' is empty or unknown, or when the user answers No to the over-return prompt. Fields set
    ''' before such a failure keep their new values.
    ''' </summary>
    Private Function Get_Input_Val() As Boolean
        ''----------------------------获取控件录入的值
        ''开始获取各文本值并做相关性检查
        Already_Find_spbh = Me.TxtSpbh.Text
        ' An empty code also hides the return panel and resets lbthsl to "0", so a later return
        ' comparison finds a number there.
        If Already_Find_spbh = "" Then
            Call Hide_LBthsl()
            Me.TxtSpbh.Focus()
            MsgBox("请先录入正确的商品！")
            Return False
        End If

        ' Sou_Text is set before the existence check, so it keeps the raw typed text even when the
        ' lookup then fails.
        Ret_Input_Val_TempSave.Sou_Text = Already_Find_spbh

        Dim ClsSp = New Class_SP
        If Not ClsSp.is_Exist_Spbh(Already_Find_spbh) Then
            MessageBox.Show("您录入的编号 " & Already_Find_spbh & " 不存在，请检查！", "找不到商品", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Clearing the code stops an unknown code from being treated as the current item.
            Already_Find_spbh = ""
            Me.TxtSpbh.Focus()
            Return False
        End If

        '赋值洗有编号
        Ret_Input_Val_TempSave.spbh = Already_Find_spbh

        '赋值数量
        If IsNumeric(Txtsl.Text) Then
            ' Non-numeric quantity text becomes 0 instead of raising an error; for example, "abc"
            ' gives sl = 0.
            Ret_Input_Val_TempSave.sl = CDec(Txtsl.Text)
        Else
            Ret_Input_Val_TempSave.sl = 0
        End If

        ' Only in return mode is the quantity compared with the returnable amount in lbthsl. For
        ' example, with 5 entered and lbthsl "3", 5 > 3 shows the prompt if that document type's
        ' prompt setting is 1. Document types other than the wholesale and purchase ones never
        ' prompt.
        If Th_Flag Then
            '处理退货数超出可退数提示问题 ------start
            If Ret_Input_Val_TempSave.sl > CDec(lbthsl.Text) Then
                Dim CurDjType = DjType
                If CurDjType = YwDj_Type.Pf_zsd Or CurDjType = YwDj_Type.pf_cjtzd Then
                    If Loc_int_input_SlUpThSL_Prompt_pfd = 1 Then
                        If MsgBox("您录入的退货数超出了商品的可退货数，是否要继续？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            Me.Txtsl.Focus()
                            Return False
                        End If
                    End If
                ElseIf CurDjType = YwDj_Type.Jh_zsd Or CurDjType = YwDj_Type.Jh_cjtzd Then
                    If Loc_int_input_SlUpThSL_Prompt_jhd = 1 Then
                        ' For purchase documents the prompt also lists supplier purchase details.
                        ' An empty result is replaced with a fixed sentence, so the appended block
                        ' always shows. DefaultButton2 makes No the default button.
                        Dim strTmp = SP.Get_SpJh_ALLGys_Mc_Jhj_SL_Text(Already_Find_spbh)
                        If strTmp = "" Then strTmp = "此商品没有采购记录！"
                        If MsgBox("您录入的退货数超出了商品的可退货数，是否要继续？" &
                                  IIf(strTmp = "", "", vbCrLf & vbCrLf & "进货过的供应商(名称，单价，累计数量）:" & vbCrLf & strTmp),
                                  MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            Me.Txtsl.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            '-----end

        End If

        ' A hidden price panel forces price 0 whatever the box holds; a visible panel with
        ' non-numeric text also gives 0.
        If Pandj.Visible Then
            If IsNumeric(txtdj.Text) Then
                Ret_Input_Val_TempSave.Dj = CDec(txtdj.Text)
            Else
                Ret_Input_Val_TempSave.Dj = 0
            End If
        Else
            Ret_Input_Val_TempSave.Dj = 0
        End If


        ' Discount falls back to 1, not 0, both when its panel is hidden and when the text is not
        ' numeric.
        If PanZk.Visible Then
            If IsNumeric(txtzk.Text) Then
                Ret_Input_Val_TempSave.Zk = CDec(txtzk.Text)
            Else
                Ret_Input_Val_TempSave.Zk = 1
            End If

        Else
            Ret_Input_Val_TempSave.Zk = 1
        End If

        ' When shelf numbers are in use but their panel is hidden, the value is looked up for this
        ' item in the current store (OC_Curr_StoreName) instead of being read from the combo box.
        If Have_BzRq_Hjh_Flag Then
            If Panhjh.Visible Then
                Ret_Input_Val_TempSave.Hjh = cmbhjh.Text
            Else
                Ret_Input_Val_TempSave.Hjh = SP.Get_Sp_Hjh(Ret_Input_Val_TempSave.spbh, OC_Curr_StoreName)
            End If

        Else
            Ret_Input_Val_TempSave.Hjh = ""
        End If

        If Panbz.Visible Then
            Ret_Input_Val_TempSave.Bz = txtbz.Text
        Else
            Ret_Input_Val_TempSave.Bz = ""
        End If

        Return True
    End Function

    ''' <summary>
    ''' Raises this control's KeyDown event with Nothing as the argument, so subscribers receive no
    ''' key data and must not read e.
    ''' </summary>
    Private Sub End_in_OnMouseClickput_OnKeyDown_NoFocus()
        MyBase.OnKeyDown(Nothing)
    End Sub
    ''' <summary>
    ''' Raises KeyDown first and clears afterwards, so handlers run before ReInput_Clear_Val when
    ''' Clear_Flag is True.
    ''' </summary>
    Private Sub End_in_OnMouseClickput_OnKeyDown(ByVal Clear_Flag As Boolean)
        MyBase.OnKeyDown(Nothing)
        If Clear_Flag Then
            Me.ReInput_Clear_Val()
        End If
    End Sub

    ''' <summary>
    ''' Raises this control's MouseClick event with Nothing as the argument.
    ''' </summary>
    Private Sub End_in_OnMouseClick()
        MyBase.OnMouseClick(Nothing)
    End Sub


    ''' <summary>
    ''' Resets the return display and puts "0" in lbthsl, the text Get_Input_Val converts with CDec.
    ''' </summary>
    Private Sub Hide_LBthsl()
        lbthsl_DispText.Text = ""
        lbthsl.Text = "0"
        Me.Panthsl.Visible = False
    End Sub

    ''' <summary>
    ''' An empty code is ignored. Otherwise the code is written into the box and processed through
    ''' Spbh_key13_proc with "=".
    ''' </summary>
    Private Sub Select_Dgv_Sp_Simp(ByVal Spbh As String)
        If Spbh <> "" Then
            TxtSpbh.Text = Spbh
            Already_Find_spbh = TxtSpbh.Text
            Spbh_key13_proc("=")
        End If
    End Sub

    Private Sub btnSet_sp_find_Click(sender As Object, e As EventArgs) Handles btnSet_sp_find.Click
        ' MousePosition is in screen coordinates, so the menu opens at the cursor.
        ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub 商品录入时的筛选设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品录入时的筛选设置ToolStripMenuItem.Click
        ' The settings dialog is modal and is disposed once it closes; focus then goes back to the
        ' code box.
        Dim FrmChioce As New FrmSet_sp_find

        If FrmChioce Is Nothing OrElse FrmChioce.IsDisposed Then
            Exit Sub
        End If

        FrmChioce.ShowDialog()
        FrmChioce.Dispose()
        TxtSpbh.Focus()
    End Sub

    ''' <summary>
    ''' Enter and Down move forward along txtdj → txtzk → cmbhjh → txtbz → Btnok. A step is skipped
    ''' when its panel is hidden or its "default" box is checked. Up goes back to the quantity box.
    ''' </summary>
    Private Sub txtdj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdj.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If PanZk.Visible And ChkDefault_zk.Checked = False Then
                txtzk.Focus()
            Else
                If Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                    cmbhjh.Focus()
                Else
                    If Panbz.Visible And ChkDefault_bz.Checked = False Then
                        txtbz.Focus()
                    Else
                        Btnok.Focus()
                    End If
                End If
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
            Me.Txtsl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Up only checks whether the price panel is visible, not its default checkbox.
    ''' </summary>
    Private Sub txtzk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtzk.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            If Panhjh.Visible And ChkDefault_hjh.Checked = False Then
                cmbhjh.Focus()
            Else
                If Panbz.Visible And ChkDefault_bz.Checked = False Then
                    txtbz.Focus()
                Else
                    Btnok.Focus()
                End If
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
            If Pandj.Visible Then
                txtdj.Focus()
            Else
                Me.Txtsl.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Enter moves forward here; Down is not handled, so it keeps its usual behaviour in the
    ''' combo box.
    ''' </summary>
    Private Sub cmbhjh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbhjh.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If Panbz.Visible And ChkDefault_bz.Checked = False Then
                txtbz.Focus()
            Else
                Btnok.Focus()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
            If PanZk.Visible Then
                txtzk.Focus()
            Else
                If Pandj.Visible Then
                    txtdj.Focus()
                Else
                    Me.Txtsl.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Going up, each earlier box is tried in reverse order, and only panel visibility is tested.
    ''' </summary>
    Private Sub txtbz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbz.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Down Then
            Btnok.Focus()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Up Then
            If Panhjh.Visible Then
                cmbhjh.Focus()
            Else
                If PanZk.Visible Then
                    txtzk.Focus()
                Else
                    If Pandj.Visible Then
                        txtdj.Focus()
                    Else
                        Me.Txtsl.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the price-source menu. The "remember last purchase price" item toggles on
    ''' its own; every other item becomes the single checked choice. MenuDj_Cancel_Select does not
    ''' clear the remember item, so its state survives. The price box is then refilled from Get_Dj.
    ''' </summary>
    Private Sub 零售价ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        进货价ToolStripMenuItem.Click, 零售价ToolStripMenuItem.Click, 批发价ToolStripMenuItem.Click, 最后进货价ToolStripMenuItem.Click, 会员价ToolStripMenuItem.Click, 按客户信息中设定的定价方式ToolStripMenuItem.Click, 吊牌价ToolStripMenuItem.Click, 优先使用记忆的上次进货单价ToolStripMenuItem.Click

        Dim UsedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

        If UsedMenuItem.Name.ToUpper = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
            UsedMenuItem.Checked = Not UsedMenuItem.Checked
        Else
            Call MenuDj_Cancel_Select()
            UsedMenuItem.Checked = True
        End If

        ' The price is recalculated right away with the new choice and formatted with
        ' LOA_Str_dj_xsd.
        txtdj.Text = Get_Dj().ToString(LOA_Str_dj_xsd)

        ' The menu item's visible text, not its name, is what gets saved. Document types without a
        ' Case here change only the check marks and the price box, and nothing is saved.
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Loc_str_input_dj_pfd = UsedMenuItem.Text
                MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_单价取值", Loc_str_input_dj_pfd)

            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                If UsedMenuItem.Name.ToUpper = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
                    ' The remember flag is stored as 1 or 0 under its own key, apart from the
                    ' price-source text.
                    Loc_int_input_dj_jhd_YXJY = IIf(UsedMenuItem.Checked, 1, 0)
                    MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_单价取值_优先取记忆价", Loc_int_input_dj_jhd_YXJY)
                Else
                    Loc_str_input_dj_jhd = UsedMenuItem.Text
                    MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_单价取值", Loc_str_input_dj_jhd)
                End If

            Case YwDj_Type.Cxd
                Loc_str_input_dj_cxd = UsedMenuItem.Text
                MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_促销单_单价取值", Loc_str_input_dj_cxd)

        End Select
        Set_Windows_Heigh()
    End Sub

    Private Sub MenuDj_Cancel_Select()
        零售价ToolStripMenuItem.Checked = False
        会员价ToolStripMenuItem.Checked = False
        进货价ToolStripMenuItem.Checked = False
        最后进货价ToolStripMenuItem.Checked = False
        批发价ToolStripMenuItem.Checked = False
        吊牌价ToolStripMenuItem.Checked = False
        按客户信息中设定的定价方式ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' The two discount items are mutually exclusive. Their text "要求录入" shows the discount panel.
    ''' The 1/0 choice is saved only for wholesale, promotion and purchase document types; for any
    ''' other type it lasts only while the control is open.
    ''' </summary>
    Private Sub 折扣ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        折扣不录入ToolStripMenuItem.Click, 折扣要求录入ToolStripMenuItem.Click

        Call MenuZk_Cancel_Select()

        Dim UsedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        UsedMenuItem.Checked = True

        If UsedMenuItem.Text = "要求录入" Then
            PanZk.Visible = True
        Else
            PanZk.Visible = False
        End If

        If DjType = YwDj_Type.Pf_zsd Or DjType = YwDj_Type.pf_cjtzd Then
            Loc_int_input_zk_pfd = IIf(UsedMenuItem.Text = "要求录入", 1, 0)
            MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_录入折扣", Loc_int_input_zk_pfd.ToString)
        End If

        If DjType = YwDj_Type.Cxd Then
            Loc_int_input_zk_cxd = IIf(UsedMenuItem.Text = "要求录入", 1, 0)
            MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_促销单_录入折扣", Loc_int_input_zk_cxd.ToString)
        End If

        If DjType = YwDj_Type.Jh_zsd Or DjType = YwDj_Type.Jh_cjtzd Then
            Loc_int_input_zk_jhd = IIf(UsedMenuItem.Text = "要求录入", 1, 0)
            MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_录入折扣", Loc_int_input_zk_jhd.ToString)
        End If

        Set_Windows_Heigh()

    End Sub

    Private Sub MenuZk_Cancel_Select()
        折扣要求录入ToolStripMenuItem.Checked = False
        折扣不录入ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Choosing to enter a shelf number makes Panrow2 visible first. Unlike the other settings,
    ''' this one is saved under a single key for every document type.
    ''' </summary>
    Private Sub 货架号ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        货架号要求录入ToolStripMenuItem.Click, 货架号不录入ToolStripMenuItem.Click

        Call Menuhjh_Cancel_Select()

        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        MenuItem.Checked = True

        If MenuItem.Text = "要求录入" Then
            Me.Panrow2.Visible = True
            Panhjh.Visible = True
        Else
            Panhjh.Visible = False
        End If
        Loc_int_input_hjh = IIf(MenuItem.Text = "要求录入", 1, 0)
        MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_录入货架号", Loc_int_input_hjh.ToString)
        Set_Windows_Heigh()

    End Sub

    Private Sub Menuhjh_Cancel_Select()
        货架号要求录入ToolStripMenuItem.Checked = False
        货架号不录入ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Wholesale types save to their own key; every other DjType, not just purchase types, writes
    ''' the purchase key. "提醒" stores 1 and the other item stores 0.
    ''' </summary>
    Private Sub 退货数量超过可退数ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        退货数量超过可退数不提醒ToolStripMenuItem.Click, 退货数量超过可退数提醒ToolStripMenuItem.Click

        Call MenuTHSL_Cancel_Select()

        Dim UsedMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        UsedMenuItem.Checked = True

        If DjType = YwDj_Type.Pf_zsd Or DjType = YwDj_Type.pf_cjtzd Then
            Loc_int_input_SlUpThSL_Prompt_pfd = IIf(UsedMenuItem.Text = "提醒", 1, 0)
            MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_退货数超过可退数", Loc_int_input_SlUpThSL_Prompt_pfd.ToString)
        Else
            Loc_int_input_SlUpThSL_Prompt_jhd = IIf(UsedMenuItem.Text = "提醒", 1, 0)
            MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_退货数超过可退数", Loc_int_input_SlUpThSL_Prompt_jhd.ToString)
        End If
    End Sub

    Private Sub MenuTHSL_Cancel_Select()
        退货数量超过可退数提醒ToolStripMenuItem.Checked = False
        退货数量超过可退数不提醒ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Remark entry follows the same pattern as the discount: exclusive items, panel visibility
    ''' from the text "要求录入", and a 1/0 value saved per document type.
    ''' </summary>
    Private Sub 商品备注ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _
        商品备注不录入ToolStripMenuItem.Click, 商品备注要求录入ToolStripMenuItem.Click

        Call Menu_bz_Select()

        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        MenuItem.Checked = True

        If MenuItem.Text = "要求录入" Then
            Panrow2.Visible = True
            Panbz.Visible = True
        Else
            Panbz.Visible = False
        End If

        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Loc_int_input_bz_pfd = IIf(MenuItem.Text = "要求录入", 1, 0)
                MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_批发单_录入备注", Loc_int_input_bz_pfd.ToString)


            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Loc_int_input_bz_jhd = IIf(MenuItem.Text = "要求录入", 1, 0)
                MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_进货单_录入备注", Loc_int_input_bz_jhd.ToString)

            Case YwDj_Type.Cxd
                Loc_int_input_bz_cxd = IIf(MenuItem.Text = "要求录入", 1, 0)
                MyProg.Mdl_读系统表.write_gsxx_simp_para("单据录入商品_促销单_录入备注", Loc_int_input_bz_cxd.ToString)
        End Select
        Set_Windows_Heigh()
    End Sub

    Private Sub Menu_bz_Select()
        商品备注要求录入ToolStripMenuItem.Checked = False
        商品备注不录入ToolStripMenuItem.Checked = False
    End Sub


    ''' <summary>
    ''' Choosing a duplicate-item mode only moves the check mark; nothing is saved here. The checked
    ''' item is the state itself.
    ''' </summary>
    Private Sub 相同商品的处理ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 进行提示并选择处理方式ToolStripMenuItem.Click, 新增一行ToolStripMenuItem.Click, 数量累加在相同商品上ToolStripMenuItem.Click, 用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Click, 跳过相同的商品不添加商品ToolStripMenuItem.Click

        Call Menu_SampSp_Select()

        Dim MenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        MenuItem.Checked = True

        Set_Windows_Heigh()
    End Sub

    ''' <summary>
    ''' Applies a mode from code by calling the menu handler with the matching item. A value of M
    ''' that matches no Case changes nothing.
    ''' </summary>
    Public Sub Set_SampSp_Proc_Mode(ByVal M As Integer)
        Dim e As EventArgs = New EventArgs()

        Select Case M
            Case SampSp_Proc_Mode.Add_NewRow
                相同商品的处理ToolStripMenuItem1_Click(新增一行ToolStripMenuItem, e)
            Case SampSp_Proc_Mode.SlAdd
                相同商品的处理ToolStripMenuItem1_Click(数量累加在相同商品上ToolStripMenuItem, e)
            Case SampSp_Proc_Mode.SlReplace
                相同商品的处理ToolStripMenuItem1_Click(用新录入的数量覆盖相同商品的数量ToolStripMenuItem, e)
            Case SampSp_Proc_Mode.KeepGoing
                相同商品的处理ToolStripMenuItem1_Click(进行提示并选择处理方式ToolStripMenuItem, e)
            Case SampSp_Proc_Mode.No_Add
                相同商品的处理ToolStripMenuItem1_Click(跳过相同的商品不添加商品ToolStripMenuItem, e)
        End Select
    End Sub

    Private Sub Menu_SampSp_Select()
        进行提示并选择处理方式ToolStripMenuItem.Checked = False
        新增一行ToolStripMenuItem.Checked = False
        数量累加在相同商品上ToolStripMenuItem.Checked = False
        用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Checked = False
        跳过相同的商品不添加商品ToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Sets the defaults "批发价" and "是" first, so they stand when Khbh is Nothing, when no customer
    ''' row is found, or when a field is empty. An empty string is still queried. On an error it
    ''' returns False and keeps the defaults or any values already read.
    ''' </summary>
    Private Function Get_kh_DefaultDjType(ByVal Khbh As String, ByRef DefaultDjType As String, ByRef JyDj As String) As Boolean
        DefaultDjType = "批发价"
        JyDj = "是"

        If IsNothing(Khbh) Then
            Return True
        End If

        Dim DRreader As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = New StringBuilder
            ' Single quotes in the customer code are doubled so the value stays inside the SQL
            ' string literal.
            SqlStr.Append("select [单价取值],[优先使用记忆的单价] from [客户信息] where [客户编号]='").Append(Khbh.Replace("'", "''")).Append("'")

            CNmain.RunSql(SqlStr.ToString, DRreader)
            If DRreader.HasRows Then
                DRreader.Read()
                DefaultDjType = OC_DbFiledVal_Ret_StrVal(DRreader("单价取值"))
                If DefaultDjType = "" Then DefaultDjType = "批发价"
                JyDj = OC_DbFiledVal_Ret_StrVal(DRreader("优先使用记忆的单价"))
                If JyDj = "" Then JyDj = "是"
            End If
            Return True
        Catch ex As Exception
            MsgBox("读取客户默认单价取值时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' The reader is closed in Finally, so it is released on success, when no row is found,
            ' and after an error.
            If IsNothing(DRreader) = False Then DRreader.Close()
        End Try

    End Function


    ''' <summary>
    ''' Sets the height to the first row's height plus the second row's height when the second row
    ''' is shown. The second row is shown only if the remark or shelf panel is visible, which
    ''' overrides the Panrow2.Visible = True set in the menu handlers. For example, rows of 30 and
    ''' 28 give 58, or 30 when both panels are hidden. Despite its name, Hide_Row2_Flag True means
    ''' the row is shown.
    ''' </summary>
    Private Sub Set_Windows_Heigh()
        Dim His As Decimal
        Dim Hide_Row2_Flag = False

        If Panbz.Visible = True Or Panhjh.Visible = True Then Hide_Row2_Flag = True

        Panrow2.Visible = Hide_Row2_Flag

        His = Panrow1.Height
        If Panrow2.Visible = True Then
            His += Panrow2.Height
        End If

        Me.Height = His
    End Sub

    Private Sub 添加新商品档案ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 添加新商品档案ToolStripMenuItem.Click
        SP.OPEN_window_SP_Add(False, "")
    End Sub

    Private Sub 从txt文件导入ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 从txt文件导入ToolStripMenuItem.Click
        Me.Read_txt_In(DjType)
    End Sub

    ''' <summary>
    ''' Imports items from a text file and passes them on through Mult_Sp_RetInputVal; a failed
    ''' import returns at once. Price and discount count as present only when the first element of
    ''' IN_DJ or IN_ZK is not Con_NotVal. Afterwards the code box is cleared and focused, and
    ''' MouseClick is raised.
    ''' </summary>
    Public Sub Read_txt_In(ByVal DjType As String, Optional ByVal ReadFileName As String = "")
        If MyInData.Mdl_导入数据.InData_From_Txtfile(DjType, ReadFileName) = False Then
            Exit Sub
        End If

        Mult_Sp_RetInputVal(IN_spbh, IN_SL, CBool(IIf(IN_DJ(0) = Con_NotVal, False, True)), IN_DJ, CBool(IIf(IN_ZK(0) = Con_NotVal, False, True)), IN_ZK)

        Me.TxtSpbh.Text = ""
        TxtSpbh.Focus()

        Me.End_in_OnMouseClick()
    End Sub

End Class
