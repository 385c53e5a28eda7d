' Lets the user pick a product, choose its colours and sizes with quantities, and optionally enter
' a price, discount and note, then hands the result back in the shared Ret_Input_Val array with
' DialogResult.OK. The checked price-source menu item and the document type (DjType) decide what
' Get_Dj puts into txtdj, and each menu choice is saved through write_gsxx_simp_para. In
' single-select mode without quantity editing, a double click or OK returns exactly one
' colour/size with quantity 1. Otherwise OK runs Save_Sp and then Get_Ret_Input_Val, which builds
' one entry per selected colour/size. Option Compare Text makes every string comparison in the
' file case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

Partial Public Class frmselect_ys_cm_sl_dj_zk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The If lines run in a fixed order and each overwrites temstr, so if several items were
    ''' checked the later one wins; for example, 零售价 and 批发价 both checked gives 批发价.
    ''' </summary>
    Public Function Get_Dj() As Decimal
        Dim temstr As String = ""
        If 会员价ToolStripMenuItem.Checked Then temstr = "会员价"
        If 进货价ToolStripMenuItem.Checked Then temstr = "进货价"
        If 最后进货价ToolStripMenuItem.Checked Then temstr = "最后进货价"
        If 零售价ToolStripMenuItem.Checked Then temstr = "零售价"
        If 批发价ToolStripMenuItem.Checked Then temstr = "批发价"
        If 吊牌价ToolStripMenuItem.Checked Then temstr = "吊牌价"
        If 按客户信息中设定的定价方式ToolStripMenuItem.Checked Then temstr = "按客户信息中设定的定价方式"
        ' Any DjType not listed in the Select Case returns this 0.
        Get_Dj = 0

        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd '批发价单
                If temstr = "" Then temstr = "批发价"
                ' Customer-based pricing: when Dj_Val_Yxjy is "是", the customer's price for
                ' Dj_Val_type is tried first, or for 批发价 when Dj_Val_type is empty.
                If temstr = "按客户信息中设定的定价方式" Then
                    If Me.Dj_Val_Yxjy = "是" Then
                        If Me.Dj_Val_type <> "" Then
                            Get_Dj = SP.Get_kh_dj(Me.Txtspbh.Text, Me.Dwbh, Me.Dj_Val_type)
                        Else
                            Get_Dj = SP.Get_kh_dj(Me.Txtspbh.Text, Me.Dwbh, "批发价")
                        End If
                        ' A non-zero customer price returns here, before the masking block below,
                        ' so txtdj.PasswordChar keeps its previous setting.
                        If Get_Dj <> 0 Then Exit Function
                    End If
                    ' When there is no customer price, the product's own price is looked up with
                    ' Dj_Val_type, not with temstr.
                    Get_Dj = SP.Get_Sp_Dj(Me.Txtspbh.Text, Me.Dj_Val_type)
                Else
                    Get_Dj = SP.Get_Sp_Dj(Me.Txtspbh.Text, temstr)
                End If
                ' On wholesale documents, purchase prices are shown as asterisks to users without
                ' the 查看进货价 right, and every other price kind unmasks the box again.
                If temstr = "进货价" Or temstr = "最后进货价" Then
                    If Not OC_Check_Ygqx("查看进货价", False, "") Then
                        Me.txtdj.PasswordChar = "*"
                    Else
                        Me.txtdj.PasswordChar = ""
                    End If
                Else
                    Me.txtdj.PasswordChar = ""
                End If
            ' In these document types temstr is passed through as is, so it stays empty when no
            ' price item is checked.
            Case YwDj_Type.Cxd, LSHD.KBXS, LSHD.DPZK
                Get_Dj = SP.Get_Sp_Dj(Me.Txtspbh.Text, temstr)
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd '进货单
                ' On purchase documents the box is only ever masked here and is never unmasked.
                If Not OC_Check_Ygqx("查看进货价", False, "") Then Me.txtdj.PasswordChar = "*"
                If temstr = "" Then temstr = "进货价"
                ' When the remembered-price toggle is on, the supplier's remembered price is tried
                ' first; a result of 0 falls through to the product price.
                If Me.优先使用记忆的上次进货单价ToolStripMenuItem.Checked Then
                    Get_Dj = SP.Get_Gys_dj(Me.Txtspbh.Text, Me.Dwbh, temstr)
                    If Get_Dj <> 0 Then Exit Function
                End If
                Get_Dj = SP.Get_Sp_Dj(Me.Txtspbh.Text, temstr)
        End Select

    End Function


    ''' <summary>
    ''' A double click returns a result only in single-select mode with quantity editing off; in
    ''' other modes the grid handles the double click itself.
    ''' </summary>
    Private Sub dgvyscm_CellDoubleClick(ByVal sender As Object, _
ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvyscm.CellDoubleClick

        If Me.YSCM_Select_Mode = "单选" And Allow_Edit_SL = False Then
            If Dubclick() = False Then Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Returns False, leaving the dialog open, for the colour header column, the last row and the
    ''' last column. The bottom-right cell is the one Cmp_Je reads as the quantity.
    ''' </summary>
    Function Dubclick() As Boolean
        If Me.dgvyscm.CurrentCell Is Nothing Then Return False
        If Me.dgvyscm.Columns(Me.dgvyscm.CurrentCell.ColumnIndex).Name = "颜色\尺码" Then Return False
        If Me.dgvyscm.CurrentCell.RowIndex = Me.dgvyscm.Rows.Count - 1 Then Return False
        If Me.dgvyscm.CurrentCell.ColumnIndex = Me.dgvyscm.Columns.Count - 1 Then Return False

        ' The column name gives the size and the row's 颜色\尺码 cell gives the colour. Price 0,
        ' discount 1 and an empty note are fixed values, whatever the price and discount boxes
        ' hold.
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = Me.Txtspbh.Text
        Ret_Input_Val(0).Ys = Me.dgvyscm.Rows(Me.dgvyscm.CurrentCell.RowIndex).Cells("颜色\尺码").Value.ToString
        Ret_Input_Val(0).Cm = Me.dgvyscm.Columns(Me.dgvyscm.CurrentCell.ColumnIndex).Name
        Ret_Input_Val(0).sl = 1
        Ret_Input_Val(0).Dj = 0
        Ret_Input_Val(0).Zk = 1
        Ret_Input_Val(0).Bz = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
        Dubclick = True

    End Function

    ''' <summary>
    ''' Both colour group and size group must be chosen before anything is returned.
    ''' </summary>
    Private Sub Btnok_Click(ByVal sender As Object, _
ByVal e As System.EventArgs) Handles Btnok.Click

        Try
            If Me.cmbysz.Text = "" Then
                MessageBox.Show("请先选择一种颜色组!")
                Exit Sub
            End If
            If Me.cmbcmz.Text = "" Then
                MessageBox.Show("请先选择一种尺码组!")
                Exit Sub
            End If

            If Me.YSCM_Select_Mode = "单选" And Allow_Edit_SL = False Then
                If Me.Dubclick = False Then Exit Sub
            Else

                Me.Cursor = Cursors.WaitCursor
                ' The button is disabled during the save to block a second click. Finally restores
                ' the cursor and the button even when an Exit Sub inside Try leaves early.
                If Me.Btnok.Enabled = False Then Exit Sub

                Me.Btnok.Enabled = False
                ' If Save_Sp returns False, the dialog stays open and no result is built.
                If Save_Sp() = False Then Exit Sub
                If Get_Ret_Input_Val() = True Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox("保存商品或读取颜色尺码时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            Me.Btnok.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Already_Find_spbh is form-level state. It is cleared when the product does not exist or no
    ''' colour/size is selected, but not when the code box is empty.
    ''' </summary>
    Private Function Get_Ret_Input_Val() As Boolean
        Already_Find_spbh = Me.Txtspbh.Text

        If Already_Find_spbh = "" Then
            MsgBox("请先录入正确的商品！")
            Return False
        End If
        Ret_Input_Val_TempSave.Sou_Text = Already_Find_spbh


        If SP.is_Exist_Spbh(Already_Find_spbh) = False Then
            MessageBox.Show("您录入的编号 " & Already_Find_spbh & " 不存在，请检查！", "找不到商品", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Already_Find_spbh = ""
            Return False
        End If

        ' The price is used only when its panel is visible and the text is numeric; otherwise it
        ' stays 0. The discount likewise defaults to 1, so a hidden panel or a text such as "abc"
        ' means no discount.
        Dim Val_Dj As Decimal = 0
        If Me.Pandj.Visible Then
            If IsNumeric(Me.txtdj.Text) Then
                Val_Dj = CDec(Me.txtdj.Text)
            End If
        End If

        Dim Val_Zk As Decimal = 1
        If Me.PanZk.Visible Then
            If IsNumeric(Me.txtzk.Text) Then
                Val_Zk = CDec(Me.txtzk.Text)
            End If
        End If

        Dim Val_Bz As String = ""
        If Me.Panbz.Visible Then
            Val_Bz = Me.txtbz.Text
        End If


        ' The result is reset to a single entry with an empty product code before reading, so a
        ' failed read does not leave the previous product's rows behind.
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = ""

        ' Temp_Ys_Cm_SL is read right after this grid call; Nothing there means no colour/size was
        ' selected.
        Me.dgvyscm.Get_Have_SL_YsCm()
        If Temp_Ys_Cm_SL Is Nothing Then
            MessageBox.Show("还没有选择颜色尺码!")
            Already_Find_spbh = ""
            Return False
        End If

        ' Each selected colour/size becomes one output entry, and all entries share the same
        ' price, discount and note.
        ReDim Ret_Input_Val(Temp_Ys_Cm_SL.GetUpperBound(0))

        For i As Integer = 0 To Temp_Ys_Cm_SL.GetUpperBound(0)
            Ret_Input_Val(i).spbh = Already_Find_spbh
            Ret_Input_Val(i).Ys = Temp_Ys_Cm_SL(i).Ys
            Ret_Input_Val(i).Cm = Temp_Ys_Cm_SL(i).Cm
            Ret_Input_Val(i).sl = Temp_Ys_Cm_SL(i).SL
            Ret_Input_Val(i).Dj = Val_Dj
            Ret_Input_Val(i).Zk = Val_Zk
            Ret_Input_Val(i).Bz = Val_Bz
        Next

        Return True

    End Function

    Private Sub btnSet_sp_find_Click(ByVal sender As Object, _
ByVal e As System.EventArgs) Handles btnSet_sp_find.Click

        ' Opens the settings menu at the current cursor position.
        Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)

    End Sub

    Private Sub 商品录入时的筛选设置ToolStripMenuItem_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 商品录入时的筛选设置ToolStripMenuItem.Click
        ' The filter settings dialog is shown modally and then disposed, and focus returns to the
        ' product code box.
        Dim frm As New FrmSet_sp_find
        If frm Is Nothing OrElse frm.IsDisposed Then
        Else
            frm.ShowDialog()
            frm.Dispose()
            Me.Txtspbh.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter or Down moves to the next visible input in the order discount, note, OK button; Up
    ''' goes back toward the grid.
    ''' </summary>
    Private Sub Txtdj_KeyDown(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdj.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Me.PanZk.Visible Then
                Me.txtzk.Focus()
            ElseIf Me.Panbz.Visible Then
                Me.txtbz.Focus()
            Else
                Me.Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            Me.dgvyscm.Focus()
        End If
    End Sub

    Private Sub Txtzk_KeyDown(ByVal sender As Object, _
ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtzk.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            If Me.Panbz.Visible Then
                Me.txtbz.Focus()
            Else
                Me.Btnok.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            If Me.Pandj.Visible Then
                Me.txtdj.Focus()
            Else
                Me.dgvyscm.Focus()
            End If
        End If
    End Sub

    Private Sub Txtbz_KeyDown(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbz.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            Me.Btnok.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            If Me.PanZk.Visible Then
                Me.txtzk.Focus()
            ElseIf Me.Pandj.Visible Then
                Me.txtdj.Focus()
            Else
                Me.dgvyscm.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every price-source item. The remembered-price item toggles on its own,
    ''' while the other items act as a radio group: all are cleared and then the clicked one is
    ''' checked.
    ''' </summary>
    Private Sub 零售价ToolStripMenuItem_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 零售价ToolStripMenuItem.Click, _
批发价ToolStripMenuItem.Click, 进货价ToolStripMenuItem.Click, _
最后进货价ToolStripMenuItem.Click, 会员价ToolStripMenuItem.Click, _
吊牌价ToolStripMenuItem.Click, 按客户信息中设定的定价方式ToolStripMenuItem.Click, 优先使用记忆的上次进货单价ToolStripMenuItem.Click

        Dim temDj As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If temDj.Name.ToUpper() = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
            temDj.Checked = Not temDj.Checked
        Else
            MenuDj_Cancel_Select()
            temDj.Checked = True
        End If


        ' The new price is written straight into txtdj. That triggers txtdj_TextChanged and so
        ' also recalculates the amount.
        Me.txtdj.Text = Me.Get_Dj.ToString(LOA_Str_dj_xsd)


        ' The menu item's Text, not its Name, is what gets persisted, and each document type has
        ' its own key. Document types not listed here are not persisted.
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd '批发价单
                Loc_str_input_dj_pfd = temDj.Text
                write_gsxx_simp_para("单据录入商品_批发单_单价取值", Loc_str_input_dj_pfd)
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd '进货单
                If temDj.Name.ToUpper() = "优先使用记忆的上次进货单价ToolStripMenuItem".ToUpper Then
                    ' For purchase documents the toggle is stored as 1 (on) or 0 (off).
                    Loc_int_input_dj_jhd_YXJY = IIf(temDj.Checked, 1, 0)
                    write_gsxx_simp_para("单据录入商品_进货单_单价取值_优先取记忆价", Loc_int_input_dj_jhd_YXJY)
                Else
                    Loc_str_input_dj_jhd = temDj.Text
                    write_gsxx_simp_para("单据录入商品_进货单_单价取值", Loc_str_input_dj_jhd)
                End If
            Case YwDj_Type.Cxd
                Loc_str_input_dj_cxd = temDj.Text
                write_gsxx_simp_para("单据录入商品_促销单_单价取值", Loc_str_input_dj_cxd)
        End Select

        Set_Windows_Heigh()

    End Sub

    ''' <summary>
    ''' Leaves the remembered-price toggle untouched, so changing the price source does not switch
    ''' that toggle off.
    ''' </summary>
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
    ''' The two discount items form a radio pair. Only the text "要求录入" shows the discount panel. A
    ''' hidden panel makes Get_Ret_Input_Val and Cmp_Je use discount 1.
    ''' </summary>
    Private Sub 折扣ToolStripMenuItem_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 折扣要求录入ToolStripMenuItem.Click, _
 折扣不录入ToolStripMenuItem.Click


        MenuZk_Cancel_Select()

        Dim temZk As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        temZk.Checked = True

        If temZk.Text = "要求录入" Then
            Me.PanZk.Visible = True
        Else
            Me.PanZk.Visible = False
        End If


        ' DjType holds one value, so at most one of these three separate If blocks saves a
        ' setting; the value is stored as the text "1" or "0".
        If DjType = YwDj_Type.Pf_zsd Or DjType = YwDj_Type.pf_cjtzd Then '批发价单
            Loc_int_input_zk_pfd = IIf(temZk.Text = "要求录入", 1, 0)
            write_gsxx_simp_para("单据录入商品_批发单_录入折扣", Loc_int_input_zk_pfd.ToString)
        End If

        If DjType = YwDj_Type.Cxd Then '促销单
            Loc_int_input_zk_cxd = IIf(temZk.Text = "要求录入", 1, 0)
            write_gsxx_simp_para("单据录入商品_促销单_录入折扣", Loc_int_input_zk_cxd.ToString)
        End If

        If DjType = YwDj_Type.Jh_zsd Or DjType = YwDj_Type.Jh_cjtzd Then '进货单
            Loc_int_input_zk_jhd = IIf(temZk.Text = "要求录入", 1, 0)
            write_gsxx_simp_para("单据录入商品_进货单_录入折扣", Loc_int_input_zk_jhd.ToString)
        End If

        Set_Windows_Heigh()

    End Sub

    Private Sub MenuZk_Cancel_Select()
        折扣要求录入ToolStripMenuItem.Checked = False
        折扣不录入ToolStripMenuItem.Checked = False

    End Sub

    ''' <summary>
    ''' The two note items form a radio pair in the same way; a hidden note panel makes
    ''' Get_Ret_Input_Val return an empty note.
    ''' </summary>
    Private Sub 商品备注ToolStripMenuItem1_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 商品备注要求录入ToolStripMenuItem.Click, _
 商品备注不录入ToolStripMenuItem.Click
        Menu_bz_Select()

        Dim TemBz As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        TemBz.Checked = True

        If TemBz.Text = "要求录入" Then
            Me.Panbz.Visible = True
        Else
            Me.Panbz.Visible = False
        End If


        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd '批发价单
                Loc_int_input_bz_pfd = IIf(TemBz.Text = "要求录入", 1, 0)
                write_gsxx_simp_para("单据录入商品_批发单_录入备注", Loc_int_input_bz_pfd.ToString)

            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd '进货单
                Loc_int_input_bz_jhd = IIf(TemBz.Text = "要求录入", 1, 0)
                write_gsxx_simp_para("单据录入商品_进货单_录入备注", Loc_int_input_bz_jhd.ToString)

            Case YwDj_Type.Cxd
                Loc_int_input_bz_cxd = IIf(TemBz.Text = "要求录入", 1, 0)
                write_gsxx_simp_para("单据录入商品_促销单_录入备注", Loc_int_input_bz_cxd.ToString)

        End Select

        Set_Windows_Heigh()

    End Sub

    Private Sub Menu_bz_Select()
        商品备注要求录入ToolStripMenuItem.Checked = False
        商品备注不录入ToolStripMenuItem.Checked = False

    End Sub

    ''' <summary>
    ''' Gives the caller the customer's default price source and whether remembered prices are
    ''' preferred. The defaults 批发价 and "是" are kept when Khbh is Nothing, when no row is found, or
    ''' when a field is empty. False is returned only after an exception, and only the first row is
    ''' read.
    ''' </summary>
    Private Function Get_kh_DefaultDjType(ByVal Khbh As String, _
ByRef DefaultDjType As String, ByRef JyDj As String) As Boolean
        DefaultDjType = "批发价"
        JyDj = "是"

        If IsNothing(Khbh) Then Return True
        Dim My_reader As OleDb.OleDbDataReader = Nothing
        Try

            SqlStr = New Text.StringBuilder
            ' Single quotes in the customer code are doubled so that they stay inside the SQL
            ' literal; for example, ab'c becomes ab''c.
            SqlStr.Append("select [单价取值],[优先使用记忆的单价] from [客户信息] where [客户编号]='").Append(Khbh.Replace("'", "''")).Append("'")
            CNmain.RunSql(SqlStr.ToString, My_reader)
            If My_reader.HasRows Then
                My_reader.Read()
                DefaultDjType = OC_DbFiledVal_Ret_StrVal(My_reader.Item("单价取值"))
                If DefaultDjType = "" Then DefaultDjType = "批发价"
                JyDj = OC_DbFiledVal_Ret_StrVal(My_reader.Item("优先使用记忆的单价"))
                If JyDj = "" Then JyDj = "是"
            End If
            Get_kh_DefaultDjType = True
        Catch ex As Exception
            MsgBox("读取客户默认单价取值时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Get_kh_DefaultDjType = False
        Finally
            ' The reader is closed in Finally, so it is released on both the success path and the
            ' error path.
            If IsNothing(My_reader) = False Then My_reader.Close()
        End Try

    End Function

    Private Sub Set_Windows_Heigh()
    End Sub

    Private Sub 添加新商品档案ToolStripMenuItem_Click(ByVal sender As Object, _
  ByVal e As System.EventArgs) Handles 添加新商品档案ToolStripMenuItem.Click
        ' Opens the add-product window.
        SP.OPEN_window_SP_Add(False, "")

    End Sub

    Private Sub Txtdj_Validated(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles txtdj.Validated
        ' When the price text fails Check_TextBox_To_DjJe, focus is sent back to the box so the
        ' user must correct it.
        If Check_TextBox_To_DjJe(sender) = False Then
            CType(sender, TextBox).Focus()
        End If
    End Sub

    Private Sub Txtzk_Validated(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles txtzk.Validated
        ' When the discount text fails Check_TextBox_To_ZK, focus is sent back to the box in the
        ' same way.
        If Check_TextBox_To_ZK(sender) = False Then
            CType(sender, TextBox).Focus()
        End If
    End Sub


    Private Sub 查看商品ToolStripMenuItem_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 查看商品ToolStripMenuItem.Click
        ' Opens the product view for the code currently in the box.
        SP.OPEN_window_SP_Look(Me.Txtspbh.Text)
    End Sub

    Private Sub 删除商品ToolStripMenuItem_Click(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles 删除商品ToolStripMenuItem.Click
        ' Deleting requires the 删除商品 right, a non-empty code, an existing product and a Yes answer
        ' to a confirmation that shows the product name.
        If OC_Check_Ygqx("删除商品", True, "") = False Then
        Else
            If Me.Txtspbh.Text = "" Then Exit Sub
            If SP.is_Exist_Spbh(Me.Txtspbh.Text) = False Then
                MessageBox.Show("商品编号:【" & Me.Txtspbh.Text & "】不存在，请检查编号！")
            Else
                If MessageBox.Show("您确认要删除商品:【" & Me.Txtspbh.Text & "】吗？" & vbCrLf & vbCrLf & _
                                    "【" & Me.Txtspmc.Text & "】", "删除", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    SP.SP_Del(Me.Txtspbh.Text)
                End If
            End If
        End If

    End Sub

    Private Sub dgvyscm_CellEndEdit(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvyscm.CellEndEdit

        ' The amount is recalculated after every grid cell edit, and also on every price or
        ' discount text change.
        Cmp_Je()

    End Sub

    Private Sub txtdj_TextChanged(ByVal sender As Object, _
 ByVal e As System.EventArgs) Handles txtzk.TextChanged, txtdj.TextChanged

        Cmp_Je()

    End Sub

    ''' <summary>
    ''' The amount is quantity × price × discount. A hidden discount panel gives discount 1 and a
    ''' hidden price panel gives price 0. The quantity is the grid's bottom-right cell, or 0 when
    ''' the grid has no DataSource. For example, quantity 3, price 50 and discount 0.8 give 120,
    ''' formatted with LOA_Str_dj_xsd.
    ''' </summary>
    Private Sub Cmp_Je()
        Dim Zk As Decimal = 1
        Dim lb_Dj As Decimal = 0
        Dim lb_SL As Decimal = 0
        Dim lb_Je As Decimal = 0

        If Me.PanZk.Visible Then Zk = OC_DbFiledVal_Ret_DecimalVal(Me.txtzk.Text)
        If Me.Pandj.Visible Then lb_Dj = OC_DbFiledVal_Ret_DecimalVal(Me.txtdj.Text)
        If Me.dgvyscm.DataSource Is Nothing Then
            lb_SL = 0
        Else
            lb_SL = OC_DbFiledVal_Ret_DecimalVal(Me.dgvyscm.Rows(Me.dgvyscm.Rows.Count - 1).Cells(Me.dgvyscm.Columns.Count - 1).Value)
        End If


        lb_Je = lb_SL * lb_Dj * Zk
        Me.lbje.Text = lb_Je.ToString(LOA_Str_dj_xsd)

    End Sub

End Class
