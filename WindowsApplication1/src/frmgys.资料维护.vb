' Lets a user look up, add, change and delete one gys record, moving its values between the form's
' controls and the shared Gys.Gysxx object. Load_gysxx copies Gys.Gysxx into the controls, and
' Write_xx_To_gys copies them back, so Gys_Add and Gys_Chg always act on what is on screen.
' LbSou_bh and LbSou_mc keep the number and name of the record last loaded, and the change button
' uses them as the key, which lets Txtbh be edited into a new number. Disa_Focus_Flag is set after
' each button action so focusmove_up skips exactly one KeyUp.
Option Compare Text
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Partial Public Class frmgys
    Inherits System.Windows.Forms.Form

    Sub Load_gysxx(gysbh As String, Clear_Val_Flag As Boolean)
        ' Gys_Read fills Gys.Gysxx. With Clear_Val_Flag False, an unknown number leaves every
        ' control as it was; with True, the controls get whatever the read left in Gys.Gysxx, even
        ' an empty gysbh.
        Gys.Gys_Read(gysbh, "")
        If Clear_Val_Flag = False Then
            If Gys.Gysxx.gysbh = "" Then Exit Sub
        End If
        ' The LbSou labels record which stored record the form now shows; BtnChg_Click needs them
        ' to find the old row.
        LbSou_bh.Text = Gys.Gysxx.gysbh : Txtbh.Text = Gys.Gysxx.gysbh
        LbSou_mc.Text = Gys.Gysxx.gysmc : TxtMc.Text = Gys.Gysxx.gysmc
        CmbLb.Text = Gys.Gysxx.Lb
        ' The name is added to the list first when it is missing, so the Text assignment below
        ' finds a matching item.
        If Check_CMB_samp_strval(cmbstorename, Gys.Gysxx.StoreName) = False Then cmbstorename.Items.Add(Gys.Gysxx.StoreName)
        cmbstorename.Text = Gys.Gysxx.StoreName
        TxtDh.Text = Gys.Gysxx.Dh
        TxtSj.Text = Gys.Gysxx.Sj
        Txtcz.Text = Gys.Gysxx.Cz
        Txtemail.Text = Gys.Gysxx.Email
        Txthttp.Text = Gys.Gysxx.Http
        txtqq.Text = Gys.Gysxx.qq
        Txtyb.Text = Gys.Gysxx.Yb
        TxtDz.Text = Gys.Gysxx.Dz
        CmbKhh1.Text = Gys.Gysxx.Khh0.ToString
        cmbkhh2.Text = Gys.Gysxx.Khh1.ToString
        cmbkhh3.Text = Gys.Gysxx.Khh2.ToString
        cmbkhh4.Text = Gys.Gysxx.Khh3.ToString
        Txtzh1.Text = Gys.Gysxx.Zh0.ToString
        txtzh2.Text = Gys.Gysxx.Zh1.ToString
        txtzh3.Text = Gys.Gysxx.Zh2.ToString
        txtzh4.Text = Gys.Gysxx.Zh3.ToString
        txtsh.Text = Gys.Gysxx.Sh
        txtbz.Text = Gys.Gysxx.Bz
        cmbjsfs.Text = Gys.Gysxx.Jsfs
        cmbfhfs.Text = Gys.Gysxx.Fhfs
        cmbjyfw.Text = Gys.Gysxx.Jyfw
        cmbxydj.Text = Gys.Gysxx.Xydj
        txtfkqx.Text = CStr(Gys.Gysxx.Fkqx)
        ' The five totals share the LOA_Str_dj_xsd format string, so the decimal places match the
        ' rest of the program.
        txtzje.Text = Gys.Gysxx.Zje.ToString(LOA_Str_dj_xsd)
        txtzfk.Text = Gys.Gysxx.Zfk.ToString(LOA_Str_dj_xsd)
        txtzyuf.Text = Gys.Gysxx.Zyuf.ToString(LOA_Str_dj_xsd)
        txtzql.Text = Gys.Gysxx.Zql.ToString(LOA_Str_dj_xsd)
        txtzyif.Text = Gys.Gysxx.Zyif.ToString(LOA_Str_dj_xsd)
        chkstop.Checked = Gys.Gysxx.Stop_Flag
        ' Lxr slots 0, 1 and 2 map to contact rows 1, 2 and 3 on the form; Write_xx_To_gys uses
        ' the same mapping.
        TxtLxr1.Text = Gys.Gysxx.Lxr(0).Xm : txtzw1.Text = Gys.Gysxx.Lxr(0).Zw
        txtdh1.Text = Gys.Gysxx.Lxr(0).Dh : txtsj1.Text = Gys.Gysxx.Lxr(0).Sj
        txtqq1.Text = Gys.Gysxx.Lxr(0).Qq : txtemail1.Text = Gys.Gysxx.Lxr(0).Email
        TxtLxr2.Text = Gys.Gysxx.Lxr(1).Xm : txtzw2.Text = Gys.Gysxx.Lxr(1).Zw
        txtdh2.Text = Gys.Gysxx.Lxr(1).Dh : txtsj2.Text = Gys.Gysxx.Lxr(1).Sj
        txtqq2.Text = Gys.Gysxx.Lxr(1).Qq : txtemail2.Text = Gys.Gysxx.Lxr(1).Email
        TxtLxr3.Text = Gys.Gysxx.Lxr(2).Xm : txtzw3.Text = Gys.Gysxx.Lxr(2).Zw
        txtdh3.Text = Gys.Gysxx.Lxr(2).Dh : txtsj3.Text = Gys.Gysxx.Lxr(2).Sj
        txtqq3.Text = Gys.Gysxx.Lxr(2).Qq : txtemail3.Text = Gys.Gysxx.Lxr(2).Email

    End Sub
    Private Sub me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Each shortcut acts only while its control is enabled and visible, so a key cannot
        ' trigger a button the user cannot see. The click handlers get Nothing for e and do not
        ' read it.
        Select Case e.KeyCode
            Case Is = Keys.F1
                If Txtbh.Enabled = True And Txtbh.Visible = True Then Txtbh.Focus()
            Case Is = Keys.F2
                If BtnSelect_bh.Enabled = True And BtnSelect_bh.Visible = True Then BtnSelect_bh_Click(Me, Nothing)
            Case Is = Keys.F3
                If btnGet_spbh.Enabled = True And btnGet_spbh.Visible = True Then btnGet_spbh_Click(Me, Nothing)
            Case Is = Keys.F4
                If BtnLb_GEt.Visible = True And BtnLb_GEt.Enabled = True Then BtnLb_GEt_Click(Me, Nothing)
        End Select
    End Sub
    Private Sub BtnLb_GEt_Click(sender As Object, e As System.EventArgs) Handles BtnLb_GEt.Click
        Dim frmobj As New frmlb, i As Integer, currtxt As String
        ' frmobj was just created with New, so this test yields i = 0 and the dialog branch below
        ' runs.
        If frmobj Is Nothing OrElse frmobj.IsDisposed = True Then i = 1 Else i = 0
        If i <> 0 Then
        Else
            frmobj.Set_Item_Type = Item_Type
            frmobj.Allow_Edit = False
            ' On OK the category list is reloaded and the node picked in the dialog becomes the
            ' value.
            If frmobj.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Fill_Gyslb(CmbLb)
                CmbLb.Text = frmobj.Get_SelectNode_Text
            Else
                ' On cancel the typed text is kept only if it is still one of the names in
                ' SysVal_Gyslb_name after the reload; otherwise the box is emptied.
                currtxt = CmbLb.Text
                Fill_Gyslb(CmbLb)
                If Check_arr_samp_strval(SysVal_Gyslb_name, currtxt) = True Then
                    CmbLb.Text = currtxt
                Else
                    CmbLb.Text = ""
                End If
            End If
            ' ShowDialog does not dispose the form, so it is freed here.
            frmobj.Dispose()
        End If
    End Sub
    Private Sub CmbLb_Validated(sender As Object, e As System.EventArgs) Handles CmbLb.Validated
        Dim i As Integer
        ' An empty category is allowed and is not checked.
        If CmbLb.Text = "" Then Exit Sub
        ' When the typed text matches an item, the helper selects it and the handler stops here.
        If MyProg.Mdl_公共子程序.OC_Cmb_val_ExistAndSetValAndRetTrue_NoexistRetFalse(CmbLb, CmbLb.Text) = True Then Exit Sub
        If MsgBox("您录入的类别不存在，是否要新增加？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Adding a category needs the 管理供应商类别 right; without it the unknown text stays in the
            ' box.
            If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("管理供应商类别", True, "") = False Then Exit Sub
            If MyProg.Mdl_公共子程序.LB_Add(CmbLb.Text, Item_Type) = False Then Exit Sub
            ' After LB_Add the shared name array is read again and the list is rebuilt from it, so
            ' the new category becomes a list item.
            SysVal_read("供应商")
            CmbLb.Items.Clear()
            For i = 0 To SysVal_Gyslb_name.GetUpperBound(0)
                CmbLb.Items.Add(SysVal_Gyslb_name(i))
            Next
            CmbLb.Focus()
        Else
            CmbLb.Text = ""
            CmbLb.Focus()
        End If
    End Sub

    Private Sub Txtfkqx_Validated(sender As Object, e As System.EventArgs) Handles txtfkqx.Validated
        Dim c As TextBox, val As Integer
        c = CType(sender, TextBox)
        ' CInt rounds fractions to even: "2.5" gives 2 and "3.5" gives 4. Text that cannot be
        ' converted resets the box to 0.
        Try
            val = CInt(c.Text)
        Catch ex As Exception
            MsgBox("付款期限录入有误，请检查！", MsgBoxStyle.Critical)
            c.Text = "0" : c.Focus() : Exit Sub
        End Try
        If val < 0 Then
            MsgBox("付款期限有误，请检查！" & vbNewLine & vbNewLine & "付款期限:要求不能小于0，", MsgBoxStyle.Critical)
            c.Text = "0" : c.Focus() : Exit Sub
        End If
        ' The box is rewritten with the parsed number, so " 15 " becomes "15".
        c.Text = val.ToString
    End Sub
    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills Gys.Gysxx from the controls; call it before Gys_Add or Gys_Chg, which act on
    ''' Gys.Gysxx. Each string goes through OC_Str_Rules, while the note uses OC_Str_Rules_BZ.
    ''' </summary>
    Private Sub Write_xx_To_gys()

        Gys.Gysxx.gysbh = OC_Str_Rules(Txtbh.Text)
        Gys.Gysxx.gysmc = OC_Str_Rules(TxtMc.Text)
        Gys.Gysxx.Lb = OC_Str_Rules(CmbLb.Text)
        Gys.Gysxx.StoreName = OC_Str_Rules(cmbstorename.Text)
        Gys.Gysxx.Dh = OC_Str_Rules(TxtDh.Text)
        Gys.Gysxx.Sj = OC_Str_Rules(TxtSj.Text)
        Gys.Gysxx.Cz = OC_Str_Rules(Txtcz.Text)
        Gys.Gysxx.Email = OC_Str_Rules(Txtemail.Text)
        Gys.Gysxx.Http = OC_Str_Rules(Txthttp.Text)
        Gys.Gysxx.qq = OC_Str_Rules(txtqq.Text)
        Gys.Gysxx.Yb = OC_Str_Rules(Txtyb.Text)
        Gys.Gysxx.Dz = OC_Str_Rules(TxtDz.Text)
        Gys.Gysxx.Khh0 = OC_Str_Rules(CmbKhh1.Text)
        Gys.Gysxx.Khh1 = OC_Str_Rules(cmbkhh2.Text)
        Gys.Gysxx.Khh2 = OC_Str_Rules(cmbkhh3.Text)
        Gys.Gysxx.Khh3 = OC_Str_Rules(cmbkhh4.Text)
        Gys.Gysxx.Zh0 = OC_Str_Rules(Txtzh1.Text)
        Gys.Gysxx.Zh1 = OC_Str_Rules(txtzh2.Text)
        Gys.Gysxx.Zh2 = OC_Str_Rules(txtzh3.Text)
        Gys.Gysxx.Zh3 = OC_Str_Rules(txtzh4.Text)
        Gys.Gysxx.Sh = OC_Str_Rules(txtsh.Text)
        Gys.Gysxx.Bz = OC_Str_Rules_BZ(txtbz.Text)
        Gys.Gysxx.Jsfs = OC_Str_Rules(cmbjsfs.Text)
        Gys.Gysxx.Fhfs = OC_Str_Rules(cmbfhfs.Text)
        Gys.Gysxx.Jyfw = OC_Str_Rules(cmbjyfw.Text)
        Gys.Gysxx.Xydj = OC_Str_Rules(cmbxydj.Text)
        ' A non-numeric total is stored as 0 and raises no error, so "abc" in txtzje saves Zje =
        ' 0.
        If IsNumeric(txtzje.Text) = True Then Gys.Gysxx.Zje = CType(txtzje.Text, Decimal) Else Gys.Gysxx.Zje = 0
        If IsNumeric(txtzfk.Text) = True Then Gys.Gysxx.Zfk = CType(txtzfk.Text, Decimal) Else Gys.Gysxx.Zfk = 0
        If IsNumeric(txtzql.Text) = True Then Gys.Gysxx.Zql = CType(txtzql.Text, Decimal) Else Gys.Gysxx.Zql = 0
        If IsNumeric(txtzyif.Text) = True Then Gys.Gysxx.Zyif = CType(txtzyif.Text, Decimal) Else Gys.Gysxx.Zyif = 0
        If IsNumeric(txtzyuf.Text) = True Then Gys.Gysxx.Zyuf = CType(txtzyuf.Text, Decimal) Else Gys.Gysxx.Zyuf = 0
        Gys.Gysxx.Stop_Flag = chkstop.Checked
        ' A term that CInt cannot convert is stored as 0, the same value Txtfkqx_Validated puts
        ' back in the box.
        Try
            Gys.Gysxx.Fkqx = CInt(txtfkqx.Text)
        Catch ex As Exception
            Gys.Gysxx.Fkqx = 0
        End Try
        Gys.Gysxx.Lxr(0).Xm = OC_Str_Rules(TxtLxr1.Text) : Gys.Gysxx.Lxr(0).Zw = OC_Str_Rules(txtzw1.Text)
        Gys.Gysxx.Lxr(0).Dh = OC_Str_Rules(txtdh1.Text) : Gys.Gysxx.Lxr(0).Sj = OC_Str_Rules(txtsj1.Text)
        Gys.Gysxx.Lxr(0).Qq = OC_Str_Rules(txtqq1.Text) : Gys.Gysxx.Lxr(0).Email = OC_Str_Rules(txtemail1.Text)
        Gys.Gysxx.Lxr(1).Xm = OC_Str_Rules(TxtLxr2.Text) : Gys.Gysxx.Lxr(1).Zw = OC_Str_Rules(txtzw2.Text)
        Gys.Gysxx.Lxr(1).Dh = OC_Str_Rules(txtdh2.Text) : Gys.Gysxx.Lxr(1).Sj = OC_Str_Rules(txtsj2.Text)
        Gys.Gysxx.Lxr(1).Qq = OC_Str_Rules(txtqq2.Text) : Gys.Gysxx.Lxr(1).Email = OC_Str_Rules(txtemail2.Text)
        Gys.Gysxx.Lxr(2).Xm = OC_Str_Rules(TxtLxr3.Text) : Gys.Gysxx.Lxr(2).Zw = OC_Str_Rules(txtzw3.Text)
        Gys.Gysxx.Lxr(2).Dh = OC_Str_Rules(txtdh3.Text) : Gys.Gysxx.Lxr(2).Sj = OC_Str_Rules(txtsj3.Text)
        Gys.Gysxx.Lxr(2).Qq = OC_Str_Rules(txtqq3.Text) : Gys.Gysxx.Lxr(2).Email = OC_Str_Rules(txtemail3.Text)

    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As System.EventArgs) Handles BtnAdd.Click

        Try
            Me.Cursor = Cursors.WaitCursor

            Write_xx_To_gys()
            ' When Gys_Add fails, the form keeps its values for correction; Finally still resets
            ' the cursor and focus.
            If Gys.Gys_Add("增加供应商") = False Then Me.Cursor = Cursors.Default : Exit Sub

            ' The number is saved before Clear_Val, which may empty Txtbh, so OC_Bh_Add_1 still
            ' gets the number just added.
            Dim cur_bh As String = Txtbh.Text
            If ChkSave_xx.Checked = False Then Clear_Val()
            If Chkbh_Add_1.Checked = True Then Txtbh.Text = MyProg.Mdl_公共子程序.OC_Bh_Add_1(cur_bh)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Me.Cursor = Cursors.Default
            ' Setting Disa_Focus_Flag makes focusmove_up ignore the next KeyUp, so the key release
            ' after the action does not move focus away from Txtbh.
            Txtbh.Focus() : Disa_Focus_Flag = True
        End Try
    End Sub

    Private Sub BtnChg_Click(sender As Object, e As System.EventArgs) Handles BtnChg.Click
        Try
            ' A change needs a record loaded through Load_gysxx; typing a number alone leaves
            ' LbSou_bh empty.
            If LbSou_bh.Text = "" Then
                MsgBox("您还没有选择要修改的供应商！", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' A Txtbh that differs from LbSou_bh renames the record, so the user must confirm the
            ' old and new numbers.
            If LbSou_bh.Text <> Txtbh.Text Then
                If MessageBox.Show("您确认要更将原编号:" & LbSou_bh.Text & " 变更为新编号:" & Txtbh.Text & " 吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Call Write_xx_To_gys()
            ' The old number and name identify the row to change, while Gys.Gysxx holds the new
            ' values.
            If Gys.Gys_Chg(LbSou_bh.Text, LbSou_mc.Text) = False Then Exit Sub
            Call Clear_Val()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Me.Cursor = Cursors.Default
            Txtbh.Focus() : Disa_Focus_Flag = True
        End Try

    End Sub

    Private Sub BtnSelect_bh_Click(sender As Object, e As System.EventArgs) Handles BtnSelect_bh.Click
        Dim frm As New frmgys_Find
        ' If the find form cannot enter single-select mode, it is disposed and nothing is loaded.
        If frm.Set_Window_Work_State("单选") = False Then frm.Dispose() : Exit Sub

        ' The number filter comes first, and the name filter is used only when Txtbh is empty.
        ' Single quotes are doubled for the LIKE text, so O'Neil becomes O''Neil.
        If Txtbh.Text <> "" Then
            frm.Visible = True
            frm.Set_Window_Findsql("[供应商编号] like '%" & Replace(Txtbh.Text, "'", "''") & "%'", False)
            frm.Visible = False
        ElseIf TxtMc.Text <> "" Then
            frm.Visible = True
            frm.Set_Window_Findsql("[供应商] like '%" & Replace(TxtMc.Text, "'", "''") & "%'", False)
            frm.Visible = False
        End If

        frm.WindowState = FormWindowState.Normal
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the first selected number is loaded; passing False keeps the form unchanged if
            ' the read returns no record.
            Call Load_gysxx(frm.Select_gys_2(0), False)
        End If
        frm.Dispose()
    End Sub
    Private Sub focusmove_up(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Txtbh.KeyUp,
        TxtMc.KeyUp,
        CmbLb.KeyUp,
        cmbstorename.KeyUp,
        TxtDh.KeyUp,
        TxtSj.KeyUp,
        Txtcz.KeyUp,
        Txtemail.KeyUp,
        Txthttp.KeyUp,
        txtqq.KeyUp,
        Txtyb.KeyUp,
        TxtDz.KeyUp,
        CmbKhh1.KeyUp,
        Txtzh1.KeyUp,
        cmbkhh2.KeyUp,
        txtzh2.KeyUp,
        cmbkhh3.KeyUp,
        txtzh3.KeyUp,
        cmbkhh4.KeyUp,
        txtzh4.KeyUp,
        txtsh.KeyUp,
        txtzje.KeyUp,
        chkstop.KeyUp,
        txtfkqx.KeyUp,
        cmbjsfs.KeyUp,
        cmbfhfs.KeyUp,
        cmbjyfw.KeyUp,
        cmbxydj.KeyUp,
        TxtLxr1.KeyUp,
        txtzw1.KeyUp,
        txtdh1.KeyUp,
        txtsj1.KeyUp,
        txtqq1.KeyUp,
        txtemail1.KeyUp,
        TxtLxr2.KeyUp,
        txtzw2.KeyUp,
        txtdh2.KeyUp,
        txtsj2.KeyUp,
        txtqq2.KeyUp,
        txtemail2.KeyUp,
        TxtLxr3.KeyUp,
        txtzw3.KeyUp,
        txtdh3.KeyUp,
        txtsj3.KeyUp,
        txtqq3.KeyUp,
        txtemail3.KeyUp
        Dim s As String
        ' The flag set by the button handlers swallows one KeyUp and is then cleared.
        If Disa_Focus_Flag = True Then Disa_Focus_Flag = False : Exit Sub
        ' Proc_Cmb_Key decides whether the key means "up" or "down" and handles the general focus
        ' move; the cases below override it for certain controls.
        s = Proc_Cmb_Key(Me, sender, e)

        If s = "up" Then
            Select Case sender.Name.ToUpper
            Case Is = Txtbh.Name.ToUpper : Txtbh.Focus() : Exit Sub
            End Select
        ElseIf s = "down" Then
            Select Case sender.Name.ToUpper
                Case Is = Txtbh.Name.ToUpper
                    ' Leaving Txtbh downward normalizes the number and loads that record, so
                    ' typing a known number and moving on fills the form.
                    Txtbh.Text = OC_Str_Rules(Txtbh.Text) : Load_gysxx(Txtbh.Text, False) : TxtMc.Focus() : Exit Sub
                Case Is = TxtMc.Name.ToUpper : CmbLb.Focus() : Exit Sub
                Case Is = txtzje.Name.ToUpper
                    ' Both buttons are tried in turn, so when both are available BtnChg ends up
                    ' with focus.
                    If (BtnAdd.Visible = True And BtnAdd.Enabled = True) Then BtnAdd.Focus()
                    If (BtnChg.Visible = True And BtnChg.Enabled = True) Then BtnChg.Focus()
                    Exit Sub
                Case Is = txtfkqx.Name.ToUpper
                    ' In this single-line If, the statements after Else run only when txtzje is
                    ' disabled; SelectNextControl then moves from Panbtn to the next control
                    ' inside it.
                    If txtzje.Enabled = True Then txtzje.Focus() Else Panbtn.Focus() : SelectNextControl(Panbtn, True, True, True, True)
                    Exit Sub
                Case Is = chkstop.Name.ToUpper : cmbjsfs.Focus() : Exit Sub
            End Select
        End If
    End Sub

    Private Sub BtnCls_Click(sender As Object, e As System.EventArgs) Handles BtnCls.Click
        Clear_Val()
    End Sub

    Private Sub BtnDel_Click(sender As Object, e As System.EventArgs) Handles BtnDel.Click
        Try
            If Txtbh.Text = "" Then MsgBox("请先选取一个供应商！") : Exit Sub
            If MsgBox("您确认要删除供应商:" & Txtbh.Text & "吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' Gys_Del takes an array of numbers; here it holds the one on screen.
            Dim sku(0) As String
            sku(0) = Txtbh.Text
            ' The form is cleared only after a delete that succeeds.
            If Gys.Gys_Del(sku) = True Then MsgBox("供应商已被删除！") : Clear_Val()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            Me.Cursor = Cursors.Default : Txtbh.Focus() : Disa_Focus_Flag = True
        End Try
    End Sub

    Private Sub txtzje_LostFocus(sender As Object, e As System.EventArgs) Handles txtzje.LostFocus
        ' A read-only box is not reformatted, so loaded values stay exactly as shown.
        If txtzje.ReadOnly = True Then Exit Sub

        If IsNumeric(txtzje.Text) = False Then
            ' Anything that is not a number becomes a formatted zero before it is copied to
            ' txtzyif.
            txtzje.Text = CInt(0).ToString(LOA_Str_dj_xsd)
        Else
            txtzje.Text = CType(txtzje.Text, Decimal).ToString(LOA_Str_dj_xsd)
        End If

        txtzyif.Text = txtzje.Text
    End Sub
    Private Sub txtzje_TextChanged(sender As Object, e As System.EventArgs) Handles txtzje.TextChanged
        ' txtzyif mirrors txtzje on every edit, so the two hold the same text until saved.
        txtzyif.Text = txtzje.Text
    End Sub
    Private Sub btnGet_spbh_Click(sender As Object, e As System.EventArgs) Handles btnGet_spbh.Click
        ' The new number depends on the category in CmbLb, so the category should be chosen first.
        Txtbh.Text = Gys.Get_gys_New_gysbh(CmbLb.Text)
    End Sub


    Private Sub BtnHelp_Click(sender As Object, e As System.EventArgs) Handles BtnHelp.Click
        Call MyProg.Mdl_公共子程序.Show_Help("供应商信息")
    End Sub

    Private Sub BtnReport_gysyfzb_Click(sender As Object, e As System.EventArgs) Handles MnuReport_gysyfzb.Click
        ' Each report needs a gys number and opens filtered to the number in Txtbh.
        If Txtbh.Text = "" Then MessageBox.Show("供应商编号为空，请先录入！") : Exit Sub
        Dim rpt As New frmreport_gysyfzb, i As Integer
        If rpt Is Nothing OrElse rpt.IsDisposed = True Then i = 1 Else i = 0
        If i <> 0 Then Exit Sub
        ' The report is shown modeless; the number is set on its Uc_Gys1 and the search runs only
        ' after Show.
        rpt.Show()
        rpt.Uc_Gys1.SetBh(Txtbh.Text)
        rpt.Find_sp()
    End Sub

    Private Sub MnuReport_Fkd_Find_Click(sender As Object, e As System.EventArgs) Handles MnuReport_Fkd_Find.Click
        ' Same sequence as the report above: require a number, show the form, set the number, run
        ' Find_sp.
        If Txtbh.Text = "" Then MessageBox.Show("供应商编号为空，请先录入！") : Exit Sub
        Dim rpt As New Frmfk_find, i As Integer
        If rpt Is Nothing OrElse rpt.IsDisposed = True Then i = 1 Else i = 0
        If i <> 0 Then Exit Sub
        rpt.Show()
        rpt.Uc_Gys1.SetBh(Txtbh.Text)
        rpt.Find_sp()
    End Sub

    Private Sub MnuReport_Gyssphz_Click(sender As Object, e As System.EventArgs) Handles MnuReport_Gyssphz.Click
        ' Same sequence as the report above: require a number, show the form, set the number, run
        ' Find_sp.
        If Txtbh.Text = "" Then MessageBox.Show("供应商编号为空，请先录入！") : Exit Sub
        Dim rpt As New frmreport_spcghzb, i As Integer
        If rpt Is Nothing OrElse rpt.IsDisposed = True Then i = 1 Else i = 0
        If i <> 0 Then Exit Sub
        rpt.Show()
        rpt.Uc_Gys1.SetBh(Txtbh.Text)
        rpt.Find_sp()
    End Sub

    Private Sub MnuReport_Gysjehz_Click(sender As Object, e As System.EventArgs) Handles MnuReport_Gysjehz.Click
        ' Same sequence as the report above: require a number, show the form, set the number, run
        ' Find_sp.
        If Txtbh.Text = "" Then MessageBox.Show("供应商编号为空，请先录入！") : Exit Sub
        Dim rpt As New frmreport_gysghhzb, i As Integer
        If rpt Is Nothing OrElse rpt.IsDisposed = True Then i = 1 Else i = 0
        If i <> 0 Then Exit Sub
        rpt.Show()
        rpt.Uc_Gys1.SetBh(Txtbh.Text)
        rpt.Find_sp()
    End Sub
End Class
