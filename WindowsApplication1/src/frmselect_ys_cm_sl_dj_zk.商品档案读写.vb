' Part of a product dialog that loads a product record into edit fields and lets the user pick a
' category, colour group and size group. It redraws the colour/size quantity grid and writes the
' edited fields back with one UPDATE statement. LoadDoc fills the controls from SP.Spxx and holds
' Disp_dgv_Flag at False while it sets the colour and size group combos, so their change handler
' does not redraw the grid halfway through a load. Callers then run Disp_Dgv once the load is
' done. Save_Sp runs only after Check_val passes, and key handlers route F1–F5, F8, Escape, Enter
' and arrow moves between controls.
Option Compare Text
Partial Public Class frmselect_ys_cm_sl_dj_zk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order and stop at the first failure with a message. The grid call must come
    ''' before the Temp_Ys_Cm_SL test, because that test reads what the call leaves behind; Nothing
    ''' there counts as no quantity entered.
    ''' </summary>
    Private Function Check_val() As Boolean
        If Txtspbh.Text = "" Then
            MessageBox.Show("商品编号还没有输入!")
            Return False
        End If
        If Txtspmc.Text = "" Then
            MessageBox.Show("品名还没有输入!")
            Return False
        End If
        If CmbLb.Text = "" Then
            MessageBox.Show("类别还没有输入!")
            Return False
        End If
        dgvyscm.Get_Have_SL_YsCm()
        If Temp_Ys_Cm_SL Is Nothing Then
            MessageBox.Show("在颜色尺码表里还没有输入数量!")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Each shortcut acts only when its target is both enabled and visible, so keys cannot reach a
    ''' hidden panel. Buttons are triggered by calling their Click handlers directly with Nothing as
    ''' EventArgs. Escape closes the form without saving.
    ''' </summary>
    Private Sub me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If Txtspbh.Enabled = True And Txtspbh.Visible = True Then
                    Txtspbh.Focus()
                End If
            Case Keys.F2
                If TxtTxm.Enabled = True And TxtTxm.Visible = True Then
                    TxtTxm.Focus()
                End If
            Case Keys.F3
                If txtdj.Enabled = True And txtdj.Visible = True Then
                    txtdj.Focus()
                End If

            Case Keys.F8
                If btndisp_kcsl.Enabled = True And btndisp_kcsl.Visible = True Then
                    btndisp_kcsl_Click(Me, Nothing)
                End If
            Case Keys.F4
                If BtnLb_GEt.Visible = True And BtnLb_GEt.Enabled = True Then
                    BtnLb_GEt_Click(Me, Nothing)
                End If
            Case Keys.F5
                If Btnok.Enabled = True And Btnok.Visible = True Then
                    Btnok_Click(Me, Nothing)
                End If
            Case Keys.Escape
                Me.Close()

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Opens the category picker with editing turned off and refills CmbLb whichever way the picker
    ''' closes. On OK the selected node text is taken. Otherwise the previous text is kept only if
    ''' it is still in SysVal_Splb_name, and is cleared if not.
    ''' </summary>
    Private Sub BtnLb_GEt_Click(sender As System.Object, e As System.EventArgs) Handles BtnLb_GEt.Click
        Dim frmNewchild As frmlb = Nothing
        Try
            frmNewchild = New frmlb
            If IsNothing(frmNewchild) OrElse frmNewchild.IsDisposed = True Then
                Return
            End If
            frmNewchild.Set_Item_Type = Item_Type
            frmNewchild.Allow_Edit = False
            If frmNewchild.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Fill_splb(CmbLb)
                CmbLb.Text = frmNewchild.Get_SelectNode_Text
            Else
                ' Captured before Fill_splb because refilling the list can replace the combo text.
                Dim olditem As String = CmbLb.Text
                Fill_splb(CmbLb)
                If MyProg.Mdl_公共子程序.Check_arr_samp_strval(SysVal_Splb_name, olditem) Then
                    CmbLb.Text = olditem
                Else
                    CmbLb.Text = ""
                End If
            End If
            ' Disposed here and again in Finally; the IsDisposed check stops the second call from
            ' running twice.
            frmNewchild.Dispose()
        Catch ex As Exception
            MessageBox.Show("选择类别失败!" & vbCrLf & ex.Message)
        Finally
            If frmNewchild IsNot Nothing AndAlso frmNewchild.IsDisposed = False Then
                frmNewchild.Dispose()
            End If
            CmbLb.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' An empty code gives a blank record through SP_Init, and any other code is read through
    ''' SP_Read. Returns False after showing the error if any step throws, so controls may then be
    ''' only partly filled.
    ''' </summary>
    Private Function LoadDoc(ByVal spbh As String) As Boolean
        Try
            If spbh = "" Then
                SP.SP_Init(SP.Spxx)
            Else
                SP.SP_Read(spbh, False)
            End If
            ' An empty SouSpbh marks a new product. It unlocks Txtspbh below and lets Txtjhj and
            ' Txtpfj mirror into txtdj.
            SouSpbh = SP.Spxx.Spbh
            ' Shows the code as typed, not SP.Spxx.Spbh.
            Txtspbh.Text = spbh
            Txtspmc.Text = SP.Spxx.Spmc
            CmbLb.Text = SP.Spxx.Lb
            Cmbcd.Text = SP.Spxx.Cd
            cmbpp.Text = SP.Spxx.Pp
            TxtTxm.Text = SP.Spxx.Txm
            CmbDw.Text = SP.Spxx.Dw
            cmbhjh.Text = SP.Spxx.Hjh
            cmbjj.Text = SP.Spxx.Jj
            ' Prices use the LOA_Str_dj_xsd format, and the two discount fields use
            ' OC_format_ZK_Xsd.
            Txtdpj.Text = SP.Spxx.Dpj.ToString(LOA_Str_dj_xsd)
            Txtlsj.Text = SP.Spxx.Lsj.ToString(LOA_Str_dj_xsd)
            Txtlszk.Text = SP.Spxx.Lszk.ToString(OC_format_ZK_Xsd)
            Txtzdlszk.Text = SP.Spxx.ZdLszk.ToString(OC_format_ZK_Xsd)
            Txthyj.Text = SP.Spxx.Hyj.ToString(LOA_Str_dj_xsd)
            Txtpfj.Text = SP.Spxx.Pfj.ToString(LOA_Str_dj_xsd)
            Txtjhj.Text = SP.Spxx.Jhj.ToString(LOA_Str_dj_xsd)
            Txtcbj.Text = SP.Spxx.Cbj.ToString(LOA_Str_dj_xsd)
            Txtfdl.Text = SP.Spxx.Fdl.ToString(LOA_Str_dj_xsd)
            Chkjfsp_flag.Checked = SP.Spxx.Jfsp_Flag
            Chkfdsp_flag.Checked = SP.Spxx.Fdsp_Flag
            Chktjsp_flag.Checked = SP.Spxx.Tjsp_Flag
            ' While False, the SelectedValueChanged handler reaches Disp_Dgv, which does nothing.
            ' The two combos can therefore change here, including taking the default group names,
            ' without drawing the grid twice.
            Disp_dgv_Flag = False
            cmbcmz.Text = SP.Spxx.Cmz
            cmbysz.Text = SP.Spxx.Ysz
            If cmbcmz.Text = "" Then
                cmbcmz.Text = Default_Cmz_name
            End If
            If cmbysz.Text = "" Then
                cmbysz.Text = Default_Ysz_name
            End If
            Disp_dgv_Flag = True
            Check_Qx()
            ' Only unlocks; this method never sets the field back to read-only for an existing
            ' product.
            If SouSpbh = "" Then
                Txtspbh.ReadOnly = False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("显示商品信息失败!" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both the size group and colour group combos share this handler, so changing either one
    ''' redraws the grid.
    ''' </summary>
    Private Sub cmbcmz_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbcmz.SelectedValueChanged, cmbysz.SelectedValueChanged
        Disp_Dgv()
    End Sub
    ''' <summary>
    ''' Without the "查看进货价" permission, the purchase and cost price fields are masked with '*' and
    ''' lbje is hidden. With it, the mask is removed and lbje is shown.
    ''' </summary>
    Private Sub Check_Qx()
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") = False Then
            Txtjhj.PasswordChar = "*"
            Txtcbj.PasswordChar = "*"
            lbje.Visible = False
        Else
            Txtjhj.PasswordChar = ""
            Txtcbj.PasswordChar = ""
            lbje.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Colour names come from column 0 of each row and size names from the column Names, skipping
    ''' the header "颜色\尺码", the total "小计" and blanks. Counts start at -1, so each count returned is
    ''' the top index. For example, colours A, B and C give ys_num=2, ysarr(0..2) and ysstr "A|B|C".
    ''' When none are found, the array stays Nothing and the count stays -1.
    ''' </summary>
    Private Sub get_yscm_from_dgv(ByRef ys_num As Int32, ByRef ysstr As String, ByRef ysarr() As String, ByRef cm_num As Int32, ByRef cmstr As String, ByRef cmarr() As String)
        Dim ys, cm As String
        ysstr = ""
        ys_num = -1
        ysarr = Nothing
        cmstr = ""
        cm_num = -1
        cmarr = Nothing
        For i As Int32 = 0 To dgvyscm.Rows.Count - 1
            ys = dgvyscm.Rows(i).Cells(0).Value
            If ys = "颜色\尺码" Or ys = "小计" Or ys = "" Then
            Else
                ys_num = ys_num + 1
                ReDim Preserve ysarr(ys_num)
                ysarr(ys_num) = ys
                ysstr = ysstr & ys & "|"
            End If
        Next
        ' Removes the trailing separator left by the loop.
        ysstr = ysstr.Trim("|")
        For i As Int32 = 0 To dgvyscm.Columns.Count - 1
            cm = dgvyscm.Columns(i).Name
            If cm = "颜色\尺码" Or cm = "小计" Or cm = "" Then
            Else
                cm_num = cm_num + 1
                ReDim Preserve cmarr(cm_num)
                cmarr(cm_num) = cm
                cmstr = cmstr & cm & "|"
            End If
        Next
        cmstr = cmstr.Trim("|")
    End Sub

    ''' <summary>
    ''' A hidden or disabled product panel returns True without writing, so callers treat it as
    ''' success. Otherwise Check_val must pass first. Text values have their single quotes doubled
    ''' and are spliced into the statement; numeric fields pass through
    ''' OC_DbFiledVal_Ret_DecimalVal.
    ''' </summary>
    Private Function Save_Sp() As Boolean
        If Pansp.Visible = False Then
            Return True
        End If
        If Pansp.Enabled = False Then
            Return True
        End If
        If Check_val() = False Then
            Return False
        End If
        Dim cn As String
        cn = ""
        cn = "update [新商品信息] set "
        cn &= " 商品名称='" & Replace(Txtspmc.Text, "'", "''") & "'"
        cn &= " , 条形码='" & Replace(TxtTxm.Text, "'", "''") & "'"
        ' The pinyin code is derived from the product name, not typed by the user.
        cn &= " , 拼音编号='" & Replace(MyProg.Mdl_公共子程序.Get_Py(Txtspmc.Text), "'", "''") & "'"
        cn &= " , 商品编号='" & Replace(Txtspbh.Text, "'", "''") & "'"
        cn &= " , 货架号='" & Replace(cmbhjh.Text, "'", "''") & "'"
        cn &= " , 类别='" & Replace(CmbLb.Text, "'", "''") & "'"
        cn &= " , 产地='" & Replace(Cmbcd.Text, "'", "''") & "'"
        cn &= " , 季节='" & Replace(cmbjj.Text, "'", "''") & "'"
        cn &= " , 品牌='" & Replace(cmbpp.Text, "'", "''") & "'"
        cn &= " , 单位='" & Replace(CmbDw.Text, "'", "''") & "'"

        cn &= " , 吊牌价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtdpj.Text)
        cn &= " , 零售价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtlsj.Text)
        cn &= " , 零售折扣=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtlszk.Text)
        cn &= " , 最低零售折扣=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtzdlszk.Text)
        cn &= " , 会员价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txthyj.Text)
        cn &= " , 批发价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtpfj.Text)
        cn &= " , 进货价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtjhj.Text)
        cn &= " , 成本单价=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtcbj.Text)
        cn &= " , 返点率=" & MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_DecimalVal(Txtfdl.Text)

        ' The Boolean is concatenated as its string form "True" or "False".
        cn &= " , 返点商品=" & Chkfdsp_flag.Checked
        cn &= " , 积分商品=" & Chkjfsp_flag.Checked
        cn &= " , 特价商品=" & Chktjsp_flag.Checked

        ' The WHERE clause uses the same code that SET writes, so the code itself never changes. A
        ' code with no matching row updates nothing.
        cn &= " where 商品编号='" & Replace(Txtspbh.Text, "'", "''") & "'"
        CNmain.RunSql(cn)
        Return True
    End Function

    ''' <summary>
    ''' Proc_Cmb_Key handles Enter and arrow keys and returns a direction string, which is then
    ''' checked for "up" and "down". Control names are compared upper-cased.
    ''' </summary>
    Private Sub focusmove_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbjj.KeyDown, TxtTxm.KeyDown, cmbpp.KeyDown, CmbDw.KeyDown, Cmbcd.KeyDown, CmbLb.KeyDown, Txtspmc.KeyDown, Txtfdl.KeyDown, Txtzdlszk.KeyDown, Txtlszk.KeyDown, Txtdpj.KeyDown, Txtjhj.KeyDown, Txtpfj.KeyDown, Txthyj.KeyDown, Txtlsj.KeyDown, Chktjsp_flag.KeyDown, Chkfdsp_flag.KeyDown, Chkjfsp_flag.KeyDown, cmbhjh.KeyDown, Txtcbj.KeyDown, Txtspbh.KeyDown
        Dim result As String
        '处理回车
        result = MyProg.Mdl_公共子程序.Proc_Cmb_Key(Me, sender, e)
        '处理方向键
        If result = "up" Then
            Select Case sender.Name.ToUpper
                Case "txtkhao".ToUpper
                    Txtspbh.Focus()
            End Select
        End If
        ' Enter in a non-empty code box loads that product. LoadDoc leaves Disp_dgv_Flag True, so
        ' the Disp_Dgv call that follows draws the grid.
        If (e.KeyCode = Keys.Enter) Then
            If sender.Name.ToUpper = Txtspbh.Name.ToUpper Then
                If Txtspbh.Text <> "" Then
                    LoadDoc(Txtspbh.Text)
                    Disp_Dgv()
                End If
            End If
        End If
        ' Moving down from the code box needs a code first. Barcode, name and category are
        ' normalised through OC_Str_Rules when leaving them. Moving down from the last checkbox
        ' enters the grid.
        If result = "down" Then
            Select Case sender.Name.ToUpper
                Case Txtspbh.Name.ToUpper
                    If Txtspbh.Text <> "" Then
                        Txtspmc.Focus()
                    End If
                Case "txttxm".ToUpper
                    TxtTxm.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(TxtTxm.Text)
                Case "txtspmc".ToUpper
                    Txtspmc.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(Txtspmc.Text)
                Case "Chktjsp_flag".ToUpper
                    dgvyscm.Focus()
                Case "cmblb".ToUpper
                    CmbLb.Text = MyProg.Mdl_公共子程序.OC_Str_Rules(CmbLb.Text)
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' An empty value is accepted, and so is a value the helper finds in the list. For a new value,
    ''' the user is asked whether to add it. Adding also requires the "管理商品类别" permission; without
    ''' it, the typed text is left in place.
    ''' </summary>
    Private Sub CmbLb_Validated(sender As System.Object, e As System.EventArgs) Handles CmbLb.Validated
        Dim i As Int32
        If CmbLb.Text = "" Then
        ElseIf MyProg.Mdl_公共子程序.OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(CmbLb, CmbLb.Text) = True Then
        ElseIf MsgBox("您录入的类别不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("管理商品类别", True, "") = True Then
                If MyProg.Mdl_公共子程序.LB_Add(CmbLb.Text, Item_Type) = False Then
                    Exit Sub
                End If
                ' Reloads the "商品" system values and rebuilds the list from SysVal_Splb_name so
                ' that the new category appears.
                SysVal_read("商品")
                CmbLb.Items.Clear()
                For i = 0 To SysVal_Splb_name.GetUpperBound(0)
                    CmbLb.Items.Add(SysVal_Splb_name(i))
                Next
                CmbLb.Focus()
            End If
        Else
            ' A declined new category is cleared and focus returns to the combo.
            CmbLb.Text = ""
            CmbLb.Focus()
        End If

    End Sub


    ''' <summary>
    ''' When the tag price is numeric, it is copied into retail and member price only where those
    ''' are non-numeric or zero. For example, tag 199, retail 0 and member 150 give retail 199,
    ''' while member stays 150.
    ''' </summary>
    Private Sub Txtdpj_LostFocus(sender As Object, e As System.EventArgs) Handles Txtdpj.LostFocus
        If IsNumeric(Txtdpj.Text) Then
            If IsNumeric(Txtlsj.Text) = False Then
                Txtlsj.Text = Txtdpj.Text
            ElseIf CDec(Txtlsj.Text) = 0 Then
                Txtlsj.Text = Txtdpj.Text
            End If

            If IsNumeric(Txthyj.Text) = False Then
                Txthyj.Text = Txtdpj.Text
            ElseIf CDec(Txthyj.Text) = 0 Then
                Txthyj.Text = Txtdpj.Text
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same rule one step down: a numeric retail price fills a member price that is non-numeric or
    ''' zero.
    ''' </summary>
    Private Sub Txtlsj_LostFocus(sender As Object, e As System.EventArgs) Handles Txtlsj.LostFocus
        If IsNumeric(Txtlsj.Text) Then
            If IsNumeric(Txthyj.Text) = False Then
                Txthyj.Text = Txtlsj.Text
            ElseIf CDec(Txthyj.Text) = 0 Then
                Txthyj.Text = Txtlsj.Text
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Enter in the grid first runs Dubclick for the Lsd, Hyjf_Use and LSHD.GSPZSP types and stays
    ''' in the grid if it returns False. Focus then goes to the first visible field among price,
    ''' discount and remark, or else to the OK button.
    ''' </summary>
    Private Sub dgvyscm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvyscm.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Select Case DjType
                Case YwDj_Type.Lsd, YwDj_Type.Hyjf_Use, LSHD.GSPZSP
                    If Dubclick() = False Then
                        Return
                    End If
                Case Else
            End Select
            If Pandj.Visible = True Then
                txtdj.Focus()
            ElseIf PanZk.Visible = True Then
                txtzk.Focus()
            ElseIf Panbz.Visible = True Then
                txtbz.Focus()
            Else
                Btnok.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips Disp_Kcsl_Flag, swaps the caption and redraws, so the grid shows or hides stock
    ''' quantities.
    ''' </summary>
    Private Sub btndisp_kcsl_Click(sender As System.Object, e As System.EventArgs) Handles btndisp_kcsl.Click
        If Disp_Kcsl_Flag = False Then
            Disp_Kcsl_Flag = True
            btndisp_kcsl.Text = "隐藏库存 F8"
            Disp_Kcsl_Flag = True
            Disp_Dgv()
        Else
            Disp_Kcsl_Flag = False
            btndisp_kcsl.Text = "显示库存 F8"
            Disp_Kcsl_Flag = False
            Disp_Dgv()
        End If


    End Sub
    ''' <summary>
    ''' Does nothing while the form is hidden or Disp_dgv_Flag is False. Otherwise it looks up the
    ''' product's colour and size names by code, passes them to the grid with the form's display
    ''' settings, and then adjusts the grid height.
    ''' </summary>
    Private Sub Disp_Dgv()
        Dim ys() As String
        Dim cm() As String
        If Me.Visible = False Then
        ElseIf Disp_dgv_Flag = False Then
        Else
            ys = SP.Get_YSZ_Ysmc_From_Spbh(Txtspbh.Text)
            cm = SP.Get_CMZ_Cmmc_From_Spbh(Txtspbh.Text)
            dgvyscm.Disp_Data(Disp_mode, YSCM_Select_Mode, Txtspbh.Text, CkName, Disp_Kcsl_Flag, Only_Disp_Have_Kcsl_Flag, Allow_Edit_SL, Disp_Total_Flag, cm, ys)
            dgvyscm.RowHeadersVisible = False
            DGVHeight_Add()
        End If
    End Sub
    ''' <summary>
    ''' Only for a new product on a Jh_zsd document does the purchase price mirror into the document
    ''' price.
    ''' </summary>
    Private Sub Txtjhj_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txtjhj.TextChanged
        If SouSpbh = "" And DjType = YwDj_Type.Jh_zsd Then
            txtdj.Text = Txtjhj.Text
        End If
    End Sub
    ''' <summary>
    ''' Same as above for the wholesale price on a Pf_zsd document.
    ''' </summary>
    Private Sub Txtpfj_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txtpfj.TextChanged
        If SouSpbh = "" And DjType = YwDj_Type.Pf_zsd Then
            txtdj.Text = Txtpfj.Text
        End If
    End Sub

    ''' <summary>
    ''' After the grid settings dialog returns OK, only the grid height is recomputed; the grid is
    ''' not redrawn here.
    ''' </summary>
    Private Sub btnTableSet_Click(sender As System.Object, e As System.EventArgs) Handles btnTableSet.Click
        Dim frmNewChild As New frmYsCm_Dgv_set(DjType)
        If frmNewChild.ShowDialog = Windows.Forms.DialogResult.OK Then
            DGVHeight_Add()
        End If
        frmNewChild.Dispose()

    End Sub

    ''' <summary>
    ''' Whatever result the colour group dialog returns, the list is refilled and the previous text
    ''' is put back. That text may no longer match any group.
    ''' </summary>
    Private Sub btnsetysz_Click(sender As System.Object, e As System.EventArgs) Handles btnsetysz.Click
        Dim old As String
        Dim frmNewchild As New frmGroup_Ys("")
        If IsNothing(frmNewchild) OrElse frmNewchild.IsDisposed = True Then
        Else
            frmNewchild.ShowDialog()
            old = cmbysz.Text
            Fill_Ysz(cmbysz, False, Default_Ysz_name)
            cmbysz.Text = old
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the colour group button, applied to size groups.
    ''' </summary>
    Private Sub btnsetcmz_Click(sender As System.Object, e As System.EventArgs) Handles btnsetcmz.Click
        Dim old As String
        Dim frmNewchild As New frmgroup_Cm("")
        If IsNothing(frmNewchild) OrElse frmNewchild.IsDisposed = True Then
        Else
            frmNewchild.ShowDialog()
            old = cmbcmz.Text
            Fill_Cmz(cmbcmz, False, Default_Cmz_name)
            cmbcmz.Text = old
        End If
    End Sub
End Class
