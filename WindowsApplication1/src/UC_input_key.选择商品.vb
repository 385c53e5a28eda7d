' Turns a typed product code, or a pick from a search dialog, into entries for the current
' business document. A single pick goes through spbh_Get_Val, which fills the price, location,
' discount and return-quantity fields and moves focus along the visible, non-defaulted panels
' until Btnok_Click commits one entry. Several picks, or a style-code grid, go through
' Mult_Sp_RetInputVal instead, which fills the Ret_Input_Val array in bulk. After Get_Input_Val
' returns True, both paths read the entry from Ret_Input_Val_TempSave and then call
' End_in_OnMouseClickput_OnKeyDown. Option Compare Text makes every string comparison here, such
' as the "无选择" checks, ignore case.
Option Compare Text
Imports System.Windows.Forms.Control
Imports WindowsApplication1.ClsOffice
Imports WindowsApplication1.MyRJCZ.Mdl_SQL导入优化
Imports WindowsApplication1.MyVal
Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs the typed code through Select_Simp_sp in multi-select mode. Any real selection is
    ''' handed to Select_Ret_mult_sp. Nothing returned, or "无选择" as the first element, is treated as
    ''' "not found" and drops to the Select Case below.
    ''' </summary>
    Private Sub Spbh_key13_proc(ByVal Find_Mode As String)
        Dim SelectList() As String
        Dim RetSpbh As String
        Dim SP_Doc As FrmDOC
        ' Cleared first so a code from an earlier pick cannot leak into spbh_Get_Val if this
        ' lookup fails.
        Already_Find_spbh = ""

        If TxtSpbh.Text = "" Then
            Exit Sub
        End If
        SelectList = Select_Simp_sp(DjType, "多选", TxtSpbh.Text, CkName, "", False, Find_Mode) 'FIND_MODE
        If IsNothing(SelectList) Then
        ElseIf SelectList(0) = "无选择" Then

        Else
            Select_Ret_mult_sp(SelectList)
            Exit Sub
        End If

        ' Only purchase and stocktake documents offer to create the missing product; every other
        ' type just shows the not-found prompt.
        Select Case DjType
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                If MessageBox.Show("商品不存在，是否要添加新商品？", "添加商品", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    TxtSpbh.Text = ""
                    lbspxx.Text = "商品不存在！"
                    TxtSpbh.Focus()
                    Exit Sub
                End If
                ' The code is kept in RetSpbh while the box is blanked during the add window, then
                ' written back so the user can search it again.
                RetSpbh = TxtSpbh.Text
                TxtSpbh.Text = ""
                Dim spx As Class_SP = New Class_SP
                SP_Doc = spx.OPEN_window_SP_Add(False, RetSpbh)
                SP_Doc.Focus()
                TxtSpbh.Text = RetSpbh
            Case Else

                Dim frm As frmprompt_nosp = New frmprompt_nosp
                frm.lbtext.Text = "查不到该商品，请检查编码输入是否有误!"
                frm.ShowDialog()
                TxtSpbh.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Already_Find_spbh is copied into the code box first, because every lookup below reads
    ''' TxtSpbh.Text.
    ''' </summary>
    Private Sub spbh_Get_Val()
        Dim fl As Boolean
        Dim DjVal As Decimal
        Dim thSl As Decimal
        Dim Hjh As String
        TxtSpbh.Text = Already_Find_spbh
        fl = Th_Flag And TxtSpbh.Text <> ""
        ' The return quantity is fetched only when Th_Flag is set and a code exists. Wholesale
        ' types ask the customer (Dwbh) and purchase types ask the supplier; any other type keeps
        ' thSl at 0 and displays 0.
        If fl Then
            Select Case DjType
                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    thSl = SP.Get_kh_ThSl(TxtSpbh.Text, Dwbh)
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    thSl = SP.Get_Gys_ThSL(TxtSpbh.Text, Dwbh)
            End Select
            lbthsl.Text = thSl.ToString
            lbthsl_DispText.Text = "当前可退数量:" & thSl.ToString(OC_format_Num)
            Panthsl.Visible = True
        End If
        ' The price is refreshed only when its panel is shown and not locked by the "default"
        ' checkbox.
        If Pandj.Visible Then
            If Not ChkDefault_dj.Checked Then
                DjVal = Get_Dj()
                txtdj.Text = DjVal.ToString(LOA_Str_dj_xsd)
            End If
        Else
        End If

        If Set_Th_Flag Then
            Set_Windows_Heigh()
        End If
        ' The location comes from the current store. It always overwrites the hidden combo, but a
        ' visible one only when its default box is unchecked.
        Hjh = SP.Get_Sp_Hjh(TxtSpbh.Text, OC_Curr_StoreName)

        If Panhjh.Visible Then
            If Not ChkDefault_hjh.Checked Then
                cmbhjh.Text = Hjh
            End If
        Else
            cmbhjh.Text = Hjh
        End If
        ' An unlocked discount resets to 1, formatted with OC_format_ZK_Xsd, for each new product.
        If (Not ChkDefault_zk.Checked) Then
            txtzk.Text = CType(1, Integer).ToString(OC_format_ZK_Xsd)
        Else

        End If

        ' When quantity is not defaulted, stocktake documents prefill the current stock of CkName
        ' and focus stays on quantity. Otherwise focus jumps to the first visible, non-defaulted
        ' field in the order price, discount, location, remark. If there is none, a synthetic
        ' Btnok click commits the line at once.
        If Not ChkDefault_sl.Checked Then
            Select Case DjType
                Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                    Txtsl.Text = SP.Get_SP_KCSL(TxtSpbh.Text, CkName)
                Case Else
            End Select
            Txtsl.Focus()
        Else '不弹出数量窗口.直接加入列表
            If Pandj.Visible Then
                If Not ChkDefault_dj.Checked Then
                    txtdj.Focus()
                    Exit Sub
                End If
            End If
            If PanZk.Visible And Not ChkDefault_zk.Checked Then
                txtzk.Focus()
            Else
                If Panhjh.Visible And Not ChkDefault_hjh.Checked Then
                    cmbhjh.Focus()
                Else
                    If Panbz.Visible And Not ChkDefault_bz.Checked Then
                        txtbz.Focus()
                    Else
                        Dim e As EventArgs = New EventArgs
                        Btnok_Click(Btnok, e)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter or Down moves on in the same field order spbh_Get_Val uses: price, discount, location,
    ''' remark, then Btnok. Up goes back to the code box.
    ''' </summary>
    Private Sub Txtsl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtsl.KeyDown
        Dim sl As Decimal
        Dim thsl As Decimal
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Th_Flag Then
                Try
                    thsl = CType(lbthsl.Text, Decimal)
                Catch ex As Exception
                    thsl = 0
                End Try
                Try
                    sl = CType(Txtsl.Text, Decimal)
                Catch ex As Exception
                    sl = 0
                End Try

            End If
            If Pandj.Visible And (ChkDefault_dj.Checked = False) Then
                txtdj.Focus()
                Exit Sub
            End If
            If PanZk.Visible And (ChkDefault_zk.Checked = False) Then
                txtzk.Focus()
                Exit Sub
            End If
            If Panhjh.Visible And (ChkDefault_hjh.Checked = False) Then
                cmbhjh.Focus()
                Exit Sub
            End If
            If Panbz.Visible And (ChkDefault_bz.Checked = False) Then
                txtbz.Focus()
                Exit Sub
            End If
            Btnok.Focus()

        ElseIf e.KeyCode = Keys.Up Then
            TxtSpbh.Focus()
        Else

        End If
    End Sub


    Private Sub my_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not IsNothing(e) Then
            If e.KeyCode = Keys.F3 Then
                _btnselect()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Both buttons share one handler, and which dialog opens depends on Pansp.Visible, not on the
    ''' button pressed.
    ''' </summary>
    Private Sub BtnSelect_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_spbh.Click, BtnSelect_Khao.Click
        _btnselect()
    End Sub

    ''' <summary>
    ''' With the product panel visible, the finder runs in multi-select mode and its list goes to
    ''' Select_Ret_mult_sp. Otherwise it runs in single-select mode, and only the style code of the
    ''' first chosen product is used, through Select_Ret_Khao.
    ''' </summary>
    Public Sub _btnselect()
        If Pansp.Visible = True Then
            Dim Form1 As frmDoc_Find = New frmDoc_Find
            Form1.Set_Window_Work_State("多选")
            Form1.WindowState = Windows.Forms.FormWindowState.Normal
            If Form1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Select_Ret_mult_sp(Form1.Select_SP_2)
            End If
            Form1.Dispose()
        Else
            Dim Form1 As frmDoc_Find = New frmDoc_Find
            Form1.Set_Window_Work_State("单选")
            Form1.WindowState = Windows.Forms.FormWindowState.Normal
            If Form1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim khao As String

                khao = SP.Get_Khao_From_Spbh(Form1.Select_SP_2(0))

                txtkhao.Text = khao
                ' An empty style code stops here with a message.
                If khao = "" Then
                    MessageBox.Show("当前选中的商品款号为空!")
                    Exit Sub
                End If
                Select_Ret_Khao(txtkhao.Text)

            End If
            Form1.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Resolves a style code through Select_Simp_Khao. Nothing or "无选择" aborts. An empty string
    ''' means the style was not found; after the user confirms, the typed code is used as-is so a
    ''' new style can be entered in the grid form.
    ''' </summary>
    Private Sub Select_Ret_Khao(ByVal Khao As String)
        Dim SelectList As String
        If Khao = "" Then
            Exit Sub
        End If
        SelectList = Select_Simp_Khao(DjType, "单选", Khao, CkName)
        If IsNothing(SelectList) Then
            Exit Sub
        End If
        If SelectList = "无选择" Then
            Exit Sub
        End If
        If SelectList = "" Then
            If MessageBox.Show("您输入的款号:  " + Khao + "  不存在,你确认要继续吗?" + vbCrLf + vbCrLf + " 选择:是Yes  可以添加此款号的商品信息,并可以输入颜色尺码的数量.", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        If SelectList = "" Then SelectList = Khao

        txtkhao.Text = SelectList
        Khao = SelectList
        ' frmdoc_Yw_add returns rows in In_data. Innum is the last index, so -1 means no rows. For
        ' example, Innum = 2 gives three-element arrays, indices 0 to 2.
        Dim frm As frmdoc_Yw_add = New frmdoc_Yw_add(Khao, DjType, PanZk.Visible, CkName)
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If frm.Innum = -1 Then Exit Sub
            Dim spList(frm.Innum) As String
            Dim jbsl(frm.Innum), dj(frm.Innum), zk(frm.Innum) As Decimal
            For i = 0 To frm.Innum
                spList(i) = frm.In_data(i).spbh

                jbsl(i) = frm.In_data(i).sl
                dj(i) = frm.In_data(i).dj
                zk(i) = frm.In_data(i).zk

            Next
            ' Both flags are True, so each row's own price and discount are used unless a value
            ' equals Con_NotVal.
            Mult_Sp_RetInputVal(spList, jbsl, True, dj, True, zk)


            TxtSpbh.Text = ""
            txtkhao.Text = ""
            txtkhao.Focus()
            End_in_OnMouseClickput_OnKeyDown(True)

            ' After End_in_OnMouseClickput_OnKeyDown has run, the array shrinks to one entry with
            ' an empty code.
            ReDim Ret_Input_Val(0)
            Ret_Input_Val(0).spbh = ""


        End If


    End Sub

    ''' <summary>
    ''' One selected code takes the same path as typing it: set Already_Find_spbh, run spbh_Get_Val,
    ''' then focus the first visible field among quantity, price and discount, else Btnok.
    ''' </summary>
    Private Sub Select_Ret_mult_sp(ByVal Ret_spbh() As String)
        Dim tmp As String = ""
        Dim SpSlzb() As Decimal

        Dim tmp_Sl As Decimal = 0
        If Ret_spbh.GetUpperBound(0) = 0 Then
            '只选一行
            TxtSpbh.Text = Ret_spbh(0)
            If TxtSpbh.Visible = True And TxtSpbh.Enabled = True Then
                TxtSpbh.Focus()
            End If
            Already_Find_spbh = Ret_spbh(0)
            spbh_Get_Val()
            If Txtsl.Visible Then
                Txtsl.Focus()
            Else

                If txtdj.Visible Then
                    txtdj.Focus()
                Else
                    If txtzk.Visible Then
                        txtzk.Focus()
                    Else
                        Btnok.Focus()
                    End If
                End If
            End If
        Else
            ' Several codes share one quantity, asked once with a prompt worded for the document
            ' type. DPZK and RXSPZH documents use 1 without asking.
            Select Case DjType
                Case YwDj_Type.Pd_zsd
                    tmp = InputBox("录入盘点数:", "录入盘点数量")
                Case YwDj_Type.Bs_zsd
                    tmp = InputBox("录入报损数:", "录入报损数量")
                Case YwDj_Type.By_zsd
                    tmp = InputBox("录入报溢数:", "录入报溢数量")
                Case YwDj_Type.Db_zsd
                    tmp = InputBox("录入调拨数:", "录入调拨数量")
                Case YwDj_Type.Zc_zsd
                    tmp = InputBox("录入转仓数:", "录入转仓数量")
                Case LSHD.DPZK, LSHD.RXSPZH
                    tmp = "1"
                Case Else
                    tmp = InputBox("录入数量:", "录入数量")
            End Select

            ' A cancelled InputBox returns an empty string, which is not numeric, so nothing is
            ' added.
            If Not IsNumeric(tmp) Then
                Exit Sub
            End If
            ReDim SpSlzb(Ret_spbh.GetUpperBound(0))
            For i = 0 To Ret_spbh.GetUpperBound(0)
                ' The text is converted implicitly. For example, "5" with three codes gives SpSlzb
                ' = {5, 5, 5}.
                SpSlzb(i) = tmp
            Next

            Dim Jbdj(Ret_spbh.GetUpperBound(0)) As Decimal
            Dim Zkb() As Decimal

            ReDim Zkb(Ret_spbh.GetUpperBound(0))
            ' The price and discount arrays stay zero-filled and both flags are False, so prices
            ' come from Get_Dj and discounts from the on-screen defaults.
            Mult_Sp_RetInputVal(Ret_spbh, SpSlzb, False, Jbdj, False, Zkb)
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClickput_OnKeyDown(True)
            ReDim Ret_Input_Val(0)
            Ret_Input_Val(0).spbh = ""

        End If



    End Sub




    ''' <summary>
    ''' Saves the visibility of the price, location and remark panels, then hides each one whose
    ''' default box is unchecked. Every per-item Get_Input_Val call in the loop therefore runs with
    ''' those fields hidden; visibility is restored afterwards. Ret_SL, Ret_dj and Ret_zk must be at
    ''' least as long as Ret_spbh.
    ''' </summary>
    Private Sub Mult_Sp_RetInputVal(ByVal Ret_spbh() As String, ByVal Ret_SL() As Decimal, ByVal Have_Dj_Flag As Boolean, ByVal Ret_dj() As Decimal, ByVal Have_zk_Flag As Boolean, ByVal Ret_zk() As Decimal)
        Dim Pandj_flag As Boolean
        Pandj_flag = Pandj.Visible

        Dim ChkDefault_dj_flag As Boolean
        ChkDefault_dj_flag = ChkDefault_dj.Checked

        Dim Panhjh_flag As Boolean
        Panhjh_flag = Panhjh.Visible

        Dim ChkDefault_hjh_flag As Boolean
        ChkDefault_hjh_flag = ChkDefault_hjh.Checked


        Dim Panbz_flag As Boolean
        Panbz_flag = Panbz.Visible

        Dim ChkDefault_bz_flag As Boolean
        ChkDefault_bz_flag = ChkDefault_bz.Checked

        If ChkDefault_dj_flag = False Then
            Pandj.Visible = False
        End If
        If ChkDefault_hjh_flag = False Then
            Panhjh.Visible = False
        End If
        If ChkDefault_bz_flag = False Then
            Panbz.Visible = False
        End If
        '将所选择的商品条码输入，并获取输入商品的值
        ReDim Ret_Input_Val(Ret_spbh.GetUpperBound(0))
        For i = 0 To Ret_spbh.GetUpperBound(0)
            TxtSpbh.Text = Ret_spbh(i)
            ' A failed Get_Input_Val still records Sou_Text, but the entry's other fields are left
            ' unset.
            If Get_Input_Val() = True Then
                '并将返回得到的值赋值到已录入部分，作为输出
                Ret_Input_Val(i).spbh = Ret_Input_Val_TempSave.spbh
                Ret_Input_Val(i).sl = Ret_SL(i)
                If Have_Dj_Flag Then
                    ' Con_NotVal marks "no price supplied", so Get_Dj prices the code now in
                    ' TxtSpbh instead.
                    If Ret_dj(i) = Con_NotVal Then
                        Ret_Input_Val(i).Dj = Get_Dj()
                    Else
                        Ret_Input_Val(i).Dj = Ret_dj(i)
                    End If
                Else
                    Ret_Input_Val(i).Dj = Get_Dj()
                End If
                If Have_zk_Flag Then
                    Ret_Input_Val(i).Zk = IIf(Ret_zk(i) = Con_NotVal, Ret_Input_Val_TempSave.Zk, Ret_zk(i))
                Else
                    ' Without supplied discounts, a defaulted, visible discount box gives the
                    ' value for all items, clamped to 0 to LOA_Sng_Zk_Max_Val (for example -0.2
                    ' becomes 0). Non-numeric text leaves Zk unset, and in every other case Zk is
                    ' 1.
                    If ChkDefault_zk.Checked And PanZk.Visible Then
                        If IsNumeric(txtzk.Text) Then
                            Ret_Input_Val(i).Zk = txtzk.Text
                            If Ret_Input_Val(i).Zk < 0 Then Ret_Input_Val(i).Zk = 0
                            If Ret_Input_Val(i).Zk > LOA_Sng_Zk_Max_Val Then Ret_Input_Val(i).Zk = LOA_Sng_Zk_Max_Val
                        End If
                    Else
                        Ret_Input_Val(i).Zk = 1
                    End If
                End If

                Ret_Input_Val(i).Hjh = Ret_Input_Val_TempSave.Hjh
                Ret_Input_Val(i).Bz = Ret_Input_Val_TempSave.Bz
                Ret_Input_Val(i).Sou_Text = Ret_Input_Val_TempSave.Sou_Text
            Else
                Ret_Input_Val(i).Sou_Text = Ret_Input_Val_TempSave.Sou_Text
            End If

        Next
        Pandj.Visible = Pandj_flag
        Panhjh.Visible = Panhjh_flag
        Panbz.Visible = Panbz_flag
        ' Quantity default is unchecked after every bulk entry.
        ChkDefault_sl.Checked = False
    End Sub


    ''' <summary>
    ''' Later checks overwrite earlier ones, so if several menu items are ticked the
    ''' customer-defined mode wins, then 吊牌价, then 批发价, and so on. If none is ticked, Dj_type stays
    ''' empty.
    ''' </summary>
    Public Function Get_Dj() As Decimal
        Dim Dj_type As String = ""
        If 会员价ToolStripMenuItem.Checked Then Dj_type = "会员价"
        If 进货价ToolStripMenuItem.Checked Then Dj_type = "进货价"
        If 最后进货价ToolStripMenuItem.Checked Then Dj_type = "最后进货价"
        If 零售价ToolStripMenuItem.Checked Then Dj_type = "零售价"
        If 批发价ToolStripMenuItem.Checked Then Dj_type = "批发价"
        If 吊牌价ToolStripMenuItem.Checked Then Dj_type = "吊牌价"
        If 按客户信息中设定的定价方式ToolStripMenuItem.Checked Then Dj_type = "按客户信息中设定的定价方式"

        Dim tmpDj As Decimal = 0
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                ' In customer mode with Dj_Val_Yxjy = "是", a nonzero customer-specific price (type
                ' Dj_Val_type, or 批发价 when that is empty) is returned at once, which skips the
                ' PasswordChar update below. A zero result falls back to the product price for
                ' Dj_Val_type.
                If Dj_type = "按客户信息中设定的定价方式" Then
                    If Dj_Val_Yxjy = "是" Then

                        If Dj_Val_type <> "" Then
                            tmpDj = SP.Get_kh_dj(TxtSpbh.Text, Dwbh, Dj_Val_type)
                        Else
                            tmpDj = SP.Get_kh_dj(TxtSpbh.Text, Dwbh, "批发价")
                        End If
                        If tmpDj <> 0 Then
                            Return tmpDj
                        End If

                    End If
                    tmpDj = SP.Get_Sp_Dj(TxtSpbh.Text, Dj_Val_type)
                Else
                    tmpDj = SP.Get_Sp_Dj(TxtSpbh.Text, Dj_type)
                End If

                ' Purchase prices are masked unless the employee holds the "查看进货价" right. Other
                ' price types are always shown.
                If Dj_type = "进货价" Or Dj_type = "最后进货价" Then
                    If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
                        txtdj.PasswordChar = "*"
                    Else
                        txtdj.PasswordChar = ""
                    End If
                Else
                    txtdj.PasswordChar = ""
                End If
            Case YwDj_Type.Cxd, LSHD.KBXS, LSHD.DPZK
                tmpDj = SP.Get_Sp_Dj(TxtSpbh.Text, Dj_type)
            ' Purchase documents only ever set the mask here, never clear it. When the menu option
            ' is on, a nonzero remembered supplier price takes priority.
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") Then
                    txtdj.PasswordChar = "*"
                End If
                If 优先使用记忆的上次进货单价ToolStripMenuItem.Checked Then
                    tmpDj = SP.Get_Gys_dj(TxtSpbh.Text, Dwbh, Dj_type)
                    If tmpDj <> 0 Then
                        Return tmpDj
                    End If
                End If
                tmpDj = SP.Get_Sp_Dj(TxtSpbh.Text, Dj_type)

        End Select
        ' Any document type not listed returns 0.
        Return tmpDj
    End Function


    ''' <summary>
    ''' Returns 0 unless Th_Flag is set and DjType matches "批发单" or "进货单" (compared without regard
    ''' to case).
    ''' </summary>
    Private Function Get_Th_SL(ByVal Spbh As String) As Decimal
        Dim BusDj_Type As String
        If Not Th_Flag Then
            Return 0
        Else
            BusDj_Type = DjType
            If BusDj_Type = "批发单" Then
                Return SP.Get_kh_ThSl(TxtSpbh.Text, Dwbh)
            ElseIf BusDj_Type = "进货单" Then
                Return SP.Get_Gys_ThSL(TxtSpbh.Text, Dwbh)
            Else
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' On success, copies all seven fields from Ret_Input_Val_TempSave into a single-entry
    ''' Ret_Input_Val, clears and refocuses the code box, and notifies. On failure, nothing changes.
    ''' </summary>
    Private Sub Btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnok.Click
        If Get_Input_Val() Then
            ReDim Ret_Input_Val(0)
            Ret_Input_Val(0).spbh = Ret_Input_Val_TempSave.spbh
            Ret_Input_Val(0).sl = Ret_Input_Val_TempSave.sl
            Ret_Input_Val(0).Dj = Ret_Input_Val_TempSave.Dj
            Ret_Input_Val(0).Zk = Ret_Input_Val_TempSave.Zk
            Ret_Input_Val(0).Hjh = Ret_Input_Val_TempSave.Hjh
            Ret_Input_Val(0).Bz = Ret_Input_Val_TempSave.Bz
            Ret_Input_Val(0).Sou_Text = Ret_Input_Val_TempSave.Sou_Text
            TxtSpbh.Text = ""
            TxtSpbh.Focus()
            End_in_OnMouseClickput_OnKeyDown(True)
        Else
        End If
    End Sub
End Class
