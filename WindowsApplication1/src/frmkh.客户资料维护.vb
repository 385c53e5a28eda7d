' Maintains customer records on a form that works in one of several modes chosen by a work-state
' string. Load_Khxx reads one customer into the shared Khxx record through KH_Read and copies its
' fields into the controls, while Write_xx_To_kh copies the controls back into Khxx just before
' KH_Add or KH_Chg stores it. LbSou_bh and LbSou_mc keep the number and name of the loaded record,
' which the change path uses as the original key. Lookup dialogs for customers and categories feed
' their choices back into the controls, and Validated handlers normalise the credit term and limit
' fields. Option Compare Text makes every string = and <> in this file case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工

Partial Public Class frmkh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the mode and button visibility for a work-state string. When the permission check for
    ''' the mode itself fails, the form is closed and False is returned, so callers must stop using
    ''' the form. The checks for the other actions only reveal extra buttons.
    ''' </summary>
    Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str

        ' With the flag at 1 the txtzje total becomes editable and lbqczt is shown; with any other
        ' value the total is read-only.
        If LOA_Int_qcjz_flag = 1 Then
            lbqczt.Visible = True
            txtzje.ReadOnly = False
            txtzje.BackColor = Color.White
        Else
            lbqczt.Visible = False
            txtzje.ReadOnly = True
        End If

        ' All four action buttons are hidden first, so each case below turns on only what its
        ' checks allow and a previous mode leaves nothing visible.
        BtnAdd.Visible = False
        BtnChg.Visible = False
        BtnDel.Visible = False
        BtnCls.Visible = False
        LBmain.Text = Work_State_str
        Me.Text = Work_State_str

        Select Case Work_State_str
            Case "增加客户"
                If Not OC_Check_Ygqx("增加客户", True, "") Then
                    Me.Close() : Return False
                End If
                If OC_Check_Ygqx("更改客户", False, "") Then BtnChg.Visible = True
                If OC_Check_Ygqx("删除客户", False, "") Then BtnDel.Visible = True
                BtnAdd.Visible = True
                BtnAdd.BringToFront()
                BtnCls.Visible = True
                Chkbh_Add_1.Visible = True
                ChkSave_xx.Visible = True

            Case "更改客户"
                If Not OC_Check_Ygqx("更改客户", True, "") Then
                    Me.Close() : Return False
                End If
                If OC_Check_Ygqx("删除客户", False, "") Then BtnDel.Visible = True
                ' In change mode BtnAdd is still handled by BtnAdd_Click, so it inserts the edited
                ' fields as a new record through KH_Add and leaves the loaded one unchanged.
                If OC_Check_Ygqx("增加客户", False, "") Then
                    BtnAdd.Visible = True
                    BtnAdd.Text = "&A 保存为新客户"
                End If
                BtnSelect_bh.Visible = True
                BtnCls.Visible = True
                BtnChg.Visible = True
                Chkbh_Add_1.Visible = False
                ChkSave_xx.Visible = False

            Case "删除客户"
                If Not OC_Check_Ygqx("删除客户", True, "") Then
                    Me.Close() : Return False
                End If
                BtnDel.Visible = True
            ' Any unlisted state string falls here and needs the "查看客户" permission; the form then
            ' becomes view-only through Lock_All.
            Case Else
                If Not OC_Check_Ygqx("查看客户", True, "") Then
                    Me.Close() : Return False
                End If
                Lock_All()
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Disables or hides only these checkboxes and buttons and shows Btnclose; the text boxes keep
    ''' their own state.
    ''' </summary>
    Private Sub Lock_All()
        chkstop.Enabled = False
        Chkbh_Add_1.Visible = False
        ChkSave_xx.Visible = False
        chkdj_val_yxjy.Enabled = False
        lbqczt.Visible = False
        btnGet_spbh.Visible = False
        Btnclose.Visible = True
    End Sub

    ''' <summary>
    ''' Blanking the two source labels makes BtnChg refuse to run until a record is loaded again.
    ''' The reset Khxx is then pushed into every control by calling Load_Khxx with the clear flag
    ''' set.
    ''' </summary>
    Private Sub Clear_Val()
        LbSou_bh.Text = ""
        LbSou_mc.Text = ""
        Call KH_Init(Khxx)
        Call Load_Khxx("", True)
        ' The two date pickers go back to the first and last moment of the current month.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()

        Txtbh.Focus()
    End Sub

    ''' <summary>
    ''' KH_Read fills the shared Khxx. With Clear_Val_Flag False, a blank Khbh after the read leaves
    ''' every control untouched. With True, whatever Khxx holds is copied into the form, even with
    ''' no number.
    ''' </summary>
    Public Sub Load_Khxx(ByVal Khbh As String, ByVal Clear_Val_Flag As Boolean)
        Call KH_Read(Khbh, "")
        If Clear_Val_Flag = False Then
            If Khxx.Khbh = "" Then Exit Sub
        End If

        ' The source labels record the key of the loaded record; BtnChg later passes them to
        ' KH_Chg as the original number and name.
        LbSou_bh.Text = Khxx.Khbh : Txtbh.Text = Khxx.Khbh
        LbSou_mc.Text = Khxx.Khmc : TxtMc.Text = Khxx.Khmc


        ' A store name missing from the list is added first, so the combo can show the saved
        ' value.
        If Not Check_CMB_samp_strval(cmbstorename, Khxx.StoreName) Then
            cmbstorename.Items.Add(Khxx.StoreName)
        End If
        cmbstorename.Text = Khxx.StoreName


        CmbLb.Text = Khxx.Lb

        TxtDh.Text = Khxx.Dh
        TxtSj.Text = Khxx.Sj
        Txtcz.Text = Khxx.Cz

        Txtemail.Text = Khxx.Email
        Txthttp.Text = Khxx.Http
        txtqq.Text = Khxx.qq

        Txtyb.Text = Khxx.Yb : TxtDz.Text = Khxx.Dz

        CmbKhh1.Text = Khxx.Khh0.ToString()
        cmbkhh2.Text = Khxx.Khh1.ToString()
        cmbkhh3.Text = Khxx.Khh2.ToString()
        cmbkhh4.Text = Khxx.Khh3.ToString()
        Txtzh1.Text = Khxx.Zh0.ToString()
        txtzh2.Text = Khxx.Zh1.ToString()
        txtzh3.Text = Khxx.Zh2.ToString()
        txtzh4.Text = Khxx.Zh3.ToString()

        txtsh.Text = Khxx.Sh
        txtbz.Text = Khxx.Bz
        cmbjsfs.Text = Khxx.Jsfs
        cmbfhfs.Text = Khxx.Fhfs
        cmbjyfw.Text = Khxx.Jyfw

        cmbxydj.Text = Khxx.Xydj

        txtqkqx.Text = Khxx.Qkqx
        ' Money fields are shown with the LOA_Str_dj_xsd format string, the same format
        ' txtqksx_Validated applies after editing.
        txtqksx.Text = Khxx.Qksx.ToString(LOA_Str_dj_xsd)

        cmbdj_val_type.Text = Khxx.Dj_Val_type

        ' Only the stored string "是" ticks the box; Write_xx_To_kh writes back "是" or "否".
        chkdj_val_yxjy.Checked = IIf(Khxx.Dj_Val_Yxjy = "是", True, False)
        txtzje.Text = Khxx.Zje.ToString(LOA_Str_dj_xsd)
        txtzsk.Text = Khxx.Zsk.ToString(LOA_Str_dj_xsd)
        txtzyus.Text = Khxx.ZyUs.ToString(LOA_Str_dj_xsd)
        txtzql.Text = Khxx.Zql.ToString(LOA_Str_dj_xsd)
        txtzyis.Text = Khxx.Zyis.ToString(LOA_Str_dj_xsd)
        chkstop.Checked = Khxx.Stop_Flag

        ' The three contact rows map to Lxr(0), Lxr(1) and Lxr(2) in order.
        TxtLxr1.Text = Khxx.Lxr(0).Xm
        txtzw1.Text = Khxx.Lxr(0).Zw
        txtdh1.Text = Khxx.Lxr(0).Dh
        txtsj1.Text = Khxx.Lxr(0).Sj
        txtqq1.Text = Khxx.Lxr(0).Qq
        txtemail1.Text = Khxx.Lxr(0).Email

        TxtLxr2.Text = Khxx.Lxr(1).Xm
        txtzw2.Text = Khxx.Lxr(1).Zw
        txtdh2.Text = Khxx.Lxr(1).Dh
        txtsj2.Text = Khxx.Lxr(1).Sj
        txtqq2.Text = Khxx.Lxr(1).Qq
        txtemail2.Text = Khxx.Lxr(1).Email

        TxtLxr3.Text = Khxx.Lxr(2).Xm
        txtzw3.Text = Khxx.Lxr(2).Zw
        txtdh3.Text = Khxx.Lxr(2).Dh
        txtsj3.Text = Khxx.Lxr(2).Sj
        txtqq3.Text = Khxx.Lxr(2).Qq
        txtemail3.Text = Khxx.Lxr(2).Email

    End Sub

    ''' <summary>
    ''' Each function key acts only when its target is both visible and enabled, so keys cannot
    ''' reach buttons the current mode has hidden.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If Txtbh.Enabled = True And Txtbh.Visible = True Then Txtbh.Focus()
            Case Keys.F3
                If btnGet_spbh.Enabled = True And btnGet_spbh.Visible = True Then
                    btnGet_spbh_Click(Me, Nothing)
                End If
            Case Keys.F2
                If BtnSelect_bh.Enabled = True And BtnSelect_bh.Visible = True Then
                    BtnSelect_bh_Click(Me, Nothing)
                End If
            Case Keys.F4
                If BtnLb_GEt.Visible = True And BtnLb_GEt.Enabled Then
                    BtnLb_GEt_Click(Me, Nothing)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Opens the category dialog with editing off. On OK the list is refilled and the chosen node
    ''' text is used. Otherwise the previous text is kept only if it is still among
    ''' SysVal_Khlb_name.
    ''' </summary>
    Private Sub BtnLb_GEt_Click(sender As Object, e As EventArgs) Handles BtnLb_GEt.Click
        Dim tmp_frmlb As frmlb = New frmlb
        If IsNothing(tmp_frmlb) OrElse tmp_frmlb.IsDisposed Then
            Exit Sub
        End If

        tmp_frmlb.Set_Item_Type = Item_Type
        tmp_frmlb.Allow_Edit = False
        If tmp_frmlb.ShowDialog() = DialogResult.OK Then
            Fill_Khlb(CmbLb)
            CmbLb.Text = tmp_frmlb.Get_SelectNode_Text
        Else
            Dim lvclasstext As String

            ' The typed text is saved before Fill_Khlb rebuilds the combo, so it can be checked
            ' afterwards.
            lvclasstext = CmbLb.Text


            Fill_Khlb(CmbLb)
            If Check_arr_samp_strval(SysVal_Khlb_name, lvclasstext) Then
                CmbLb.Text = lvclasstext
            Else
                CmbLb.Text = ""
            End If
        End If
        tmp_frmlb.Dispose()
    End Sub
    ''' <summary>
    ''' An empty category is accepted, and so is one the helper finds in the list. Otherwise the
    ''' user may add it. If the permission check or LB_Add fails, the typed text stays as entered.
    ''' </summary>
    Private Sub CmbLb_Validated(sender As Object, e As EventArgs) Handles CmbLb.Validated

        If CmbLb.Text = "" Then Exit Sub
        If OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(CmbLb, CmbLb.Text) Then Exit Sub

        Dim Ret As MsgBoxResult
        Ret = MsgBox("您录入的类别不存在，是否要新增加？", MsgBoxStyle.YesNo)
        If Ret = MsgBoxResult.Yes Then
            If OC_Check_Ygqx("管理客户类别", True, "") = False Then Exit Sub
            If LB_Add(CmbLb.Text, Item_Type) = False Then Exit Sub
            ' SysVal_read("客户") reloads SysVal_Khlb_name, and the combo is rebuilt from it so the
            ' new category appears.
            Call SysVal_read("客户")
            Dim i As Integer
            CmbLb.Items.Clear()
            For i = 0 To SysVal_Khlb_name.GetUpperBound(0)
                CmbLb.Items.Add(SysVal_Khlb_name(i))
            Next
            CmbLb.Focus()
        Else
            ' Declining to add the category clears it and keeps focus in the combo.
            CmbLb.Text = ""
            CmbLb.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The text is converted to Decimal by implicit conversion, which throws on text that is not a
    ''' number, such as "abc" or "". Any such value is reset to "0".
    ''' </summary>
    Private Sub txtqksx_Validated(sender As Object, e As EventArgs) Handles txtqksx.Validated
        Dim Tmp_d As Decimal
        Dim tmp As System.Windows.Forms.TextBox = sender
        Try
            Tmp_d = tmp.Text '执行的代码范围必须足够小;
        Catch ex As Exception
            MsgBox("欠款上限录入有误！", MsgBoxStyle.Critical)
            tmp.Text = "0"
            tmp.Focus()
            Exit Sub
        End Try

        ' Values above OC_Max_Val are refused and reset to "0" instead of being stored.
        If Tmp_d > OC_Max_Val Then
            MsgBox("录入的值过大了，请检查！", MsgBoxStyle.Critical)
            tmp.Text = "0"
            tmp.Focus()
            Exit Sub
        End If

        ' Valid input is reformatted, e.g. "12.5" becomes 12.5 written with the LOA_Str_dj_xsd
        ' format.
        tmp.Text = Tmp_d.ToString(LOA_Str_dj_xsd)

    End Sub

    ''' <summary>
    ''' Implicit string-to-Integer conversion rounds decimals half to even, so "2.6" becomes 3 and
    ''' "2.5" becomes 2. Empty or non-numeric text throws and is reset to "0".
    ''' </summary>
    Private Sub Txtqkqx_Validated(sender As Object, e As EventArgs) Handles txtqkqx.Validated
        Dim Tmp_i As Integer
        Dim tmp As System.Windows.Forms.TextBox = sender
        Try
            Tmp_i = tmp.Text
        Catch ex As Exception
            MsgBox("欠款期限录入有误，请检查！", MsgBoxStyle.Critical)
            tmp.Text = "0"
            tmp.Focus()
            Exit Sub
        End Try
        ' Negative terms are refused; zero is allowed.
        If Tmp_i < 0 Then
            MsgBox("欠款期限有误，请检查！" & vbCrLf & vbCrLf & "欠款期限:要求不能小于0，", MsgBoxStyle.Critical)
            tmp.Text = "0"
            tmp.Focus()
            Exit Sub
        End If
        tmp.Text = Tmp_i.ToString
    End Sub
    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies every control into Khxx. Text passes through OC_Str_Rules, and the remark field
    ''' through OC_Str_Rules_BZ. Non-numeric amounts are stored as 0 rather than raising an error.
    ''' </summary>
    Private Sub Write_xx_To_kh()
        Khxx.Khbh = OC_Str_Rules(Txtbh.Text)
        Khxx.Khmc = OC_Str_Rules(TxtMc.Text)
        Khxx.Lb = OC_Str_Rules(CmbLb.Text)
        Khxx.Dh = OC_Str_Rules(TxtDh.Text)
        Khxx.Sj = OC_Str_Rules(TxtSj.Text)
        Khxx.Cz = OC_Str_Rules(Txtcz.Text)
        Khxx.Email = OC_Str_Rules(Txtemail.Text)
        Khxx.Http = OC_Str_Rules(Txthttp.Text)
        Khxx.qq = OC_Str_Rules(txtqq.Text)
        Khxx.Yb = OC_Str_Rules(Txtyb.Text)
        Khxx.Dz = OC_Str_Rules(TxtDz.Text)

        ' The combos numbered 1 to 4 fill Khh0 to Khh3, offset by one, matching the order used in
        ' Load_Khxx.
        Khxx.Khh0 = OC_Str_Rules(CmbKhh1.Text)
        Khxx.Khh1 = OC_Str_Rules(cmbkhh2.Text)
        Khxx.Khh2 = OC_Str_Rules(cmbkhh3.Text)
        Khxx.Khh3 = OC_Str_Rules(cmbkhh4.Text)
        Khxx.StoreName = OC_Str_Rules(cmbstorename.Text)
        Khxx.Zh0 = OC_Str_Rules(Txtzh1.Text)
        Khxx.Zh1 = OC_Str_Rules(txtzh2.Text)
        Khxx.Zh2 = OC_Str_Rules(txtzh3.Text)
        Khxx.Zh3 = OC_Str_Rules(txtzh4.Text)
        Khxx.Sh = OC_Str_Rules(txtsh.Text)
        Khxx.Bz = OC_Str_Rules_BZ(txtbz.Text)
        Khxx.Jsfs = OC_Str_Rules(cmbjsfs.Text)
        Khxx.Fhfs = OC_Str_Rules(cmbfhfs.Text)
        Khxx.Jyfw = OC_Str_Rules(cmbjyfw.Text)
        Khxx.Xydj = OC_Str_Rules(cmbxydj.Text)
        If IsNumeric(txtzje.Text) Then
            Khxx.Zje = txtzje.Text
        Else
            Khxx.Zje = 0
        End If
        If IsNumeric(txtzsk.Text) Then
            Khxx.Zsk = txtzsk.Text
        Else
            Khxx.Zsk = 0
        End If
        If IsNumeric(txtzyis.Text) Then
            Khxx.Zyis = txtzyis.Text
        Else
            Khxx.Zyis = 0
        End If
        If IsNumeric(txtzyus.Text) Then
            Khxx.ZyUs = txtzyus.Text
        Else
            Khxx.ZyUs = 0
        End If
        If IsNumeric(txtzql.Text) Then
            Khxx.Zql = txtzql.Text
        Else
            Khxx.Zql = 0
        End If
        ' The term and limit use a Try conversion with 0 as the fallback, because their Validated
        ' handlers may not have run before saving.
        Try
            Khxx.Qkqx = txtqkqx.Text
        Catch ex As Exception
            Khxx.Qkqx = 0
        End Try
        Try
            Khxx.Qksx = txtqksx.Text
        Catch ex As Exception
            Khxx.Qksx = 0
        End Try
        Khxx.Dj_Val_type = OC_Str_Rules(cmbdj_val_type.Text)
        Khxx.Dj_Val_Yxjy = IIf(chkdj_val_yxjy.Checked = True, "是", "否")
        Khxx.Stop_Flag = chkstop.Checked

        Khxx.Lxr(0).Xm = OC_Str_Rules(TxtLxr1.Text)
        Khxx.Lxr(0).Zw = OC_Str_Rules(txtzw1.Text)
        Khxx.Lxr(0).Dh = OC_Str_Rules(txtdh1.Text)
        Khxx.Lxr(0).Sj = OC_Str_Rules(txtsj1.Text)
        Khxx.Lxr(0).Qq = OC_Str_Rules(txtqq1.Text)
        Khxx.Lxr(0).Email = OC_Str_Rules(txtemail1.Text)


        Khxx.Lxr(1).Xm = OC_Str_Rules(TxtLxr2.Text)
        Khxx.Lxr(1).Zw = OC_Str_Rules(txtzw2.Text)
        Khxx.Lxr(1).Dh = OC_Str_Rules(txtdh2.Text)
        Khxx.Lxr(1).Sj = OC_Str_Rules(txtsj2.Text)
        Khxx.Lxr(1).Qq = OC_Str_Rules(txtqq2.Text)
        Khxx.Lxr(1).Email = OC_Str_Rules(txtemail2.Text)

        Khxx.Lxr(2).Xm = OC_Str_Rules(TxtLxr3.Text)
        Khxx.Lxr(2).Zw = OC_Str_Rules(txtzw3.Text)
        Khxx.Lxr(2).Dh = OC_Str_Rules(txtdh3.Text)
        Khxx.Lxr(2).Sj = OC_Str_Rules(txtsj3.Text)
        Khxx.Lxr(2).Qq = OC_Str_Rules(txtqq3.Text)
        Khxx.Lxr(2).Email = OC_Str_Rules(txtemail3.Text)

    End Sub
    ''' <summary>
    ''' Order matters here: the controls are written into Khxx before KH_Add reads it. A False
    ''' result exits early, but the outer Finally still restores the cursor and focus.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        Try
            Try
                Me.Cursor = Cursors.WaitCursor

                Call Write_xx_To_kh()

                If Not KH_Add("增加客户") Then
                    Exit Sub
                End If
                Dim Lv_bh As String
                ' The number is captured before Clear_Val blanks Txtbh, so the next number can
                ' still be derived from the one just saved.
                Lv_bh = Txtbh.Text
                If ChkSave_xx.Checked = False Then
                    Call Clear_Val()
                End If
                ' The next number is only proposed when auto-increment is ticked, even when the
                ' fields were kept for another entry.
                If Chkbh_Add_1.Checked = True Then
                    Txtbh.Text = OC_Bh_Add_1(Lv_bh)
                End If
            Catch ex As Exception
                MsgBox("增加客户失败：" & ex.Message, MsgBoxStyle.Critical)
            End Try
        Finally
            Me.Cursor = Cursors.Default
            Txtbh.Focus()
            Disa_Focus_Flag = True
        End Try
    End Sub

    ''' <summary>
    ''' A change needs a loaded record. Because of Option Compare Text, a change in letter case
    ''' alone does not count as a new number and brings no confirmation.
    ''' </summary>
    Private Sub BtnChg_Click(sender As Object, e As EventArgs) Handles BtnChg.Click
        Try
            Try
                If LbSou_bh.Text = "" Then
                    MsgBox("您还没有选择要修改的客户！", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If LbSou_bh.Text <> Txtbh.Text Then
                    If MessageBox.Show("您确认要更将原编号:" + LbSou_bh.Text + " 变更为新编号:" + Txtbh.Text + " 吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                        Exit Sub
                    End If
                End If


                Me.Cursor = Cursors.WaitCursor

                Call Write_xx_To_kh()

                ' The original number and name from the labels identify the record that KH_Chg
                ' updates with the new Khxx values. On success Clear_Val empties the form, so the
                ' next change needs a fresh selection.
                If Not KH_Chg(LbSou_bh.Text, LbSou_mc.Text) Then
                    Exit Sub
                End If

                Call Clear_Val()
            Catch ex As Exception
                MsgBox("更改客户失败：" & ex.Message, MsgBoxStyle.Critical)
            End Try
        Finally
            Me.Cursor = Cursors.Default
            Txtbh.Focus()
            Disa_Focus_Flag = True
        End Try
    End Sub

    Private Sub BtnSelect_bh_Click(sender As Object, e As EventArgs) Handles BtnSelect_bh.Click

        ' Opens the customer finder in single-select mode. A refused mode disposes it and returns
        ' without changing the form.
        Dim tempfrom As frmkh_Find = New frmkh_Find
        If IsNothing(tempfrom) OrElse tempfrom.IsDisposed Then
            Exit Sub
        End If

        If tempfrom.Set_Window_Work_State("单选") = False Then
            tempfrom.Dispose()
            Exit Sub
        End If
        tempfrom.WindowState = FormWindowState.Normal

        ' The number takes priority over the name as a pre-filter, and single quotes are doubled
        ' inside the like pattern.
        If Txtbh.Text <> "" Then
            tempfrom.Visible = True
            tempfrom.Set_Window_Findsql("[客户编号] like '%" & Replace(Txtbh.Text, "'", "''") & "%'", False)
            ' The finder is hidden again before ShowDialog, which cannot be called on a form that
            ' is already visible.
            tempfrom.Visible = False
        ElseIf TxtMc.Text <> "" Then
            tempfrom.Visible = True
            tempfrom.Set_Window_Findsql("[客户] like '%" & Replace(TxtMc.Text, "'", "''") & "%'", False)
            tempfrom.Visible = False
        End If

        If tempfrom.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The first selected number is loaded with the clear flag off, so an unknown number
            ' leaves the form as it was.
            Load_Khxx(tempfrom.Select_kh_2(0), False)
        End If
        tempfrom.Dispose()
    End Sub
End Class
