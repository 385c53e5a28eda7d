' Keeps a member's record on screen in step with the shared Hyxx record. Load_hyxx fills the
' controls from Hyxx after HY_Read, and Write_xx_To_HY copies them back before the add and change
' handlers call HY_Add or HY_Chg. LbSou_hykh holds the card number that was loaded, so a change
' can move a record from that number to whatever txthykh now holds. The points and recharge
' dialogs open modally, and the record is reloaded afterwards so balances on screen match the
' stored values. Option Compare Text makes the string = and <> comparisons in this file
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Partial Public Class frmhyxx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HY_Read fills Hyxx for the card number, and everything shown comes from Hyxx afterwards.
    ''' With Clear_Val_Flag False, an empty Hyxx.Hykh leaves the form untouched, so typed fields
    ''' survive an unknown card number. With True, the controls are filled even from an empty
    ''' record.
    ''' </summary>
    Public Sub Load_hyxx(ByVal hykh As String, ByVal Clear_Val_Flag As Boolean)

        HY_Read(hykh, True)

        If Clear_Val_Flag = False Then
            If Hyxx.Hykh = "" Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim myreader As OleDbDataReader = Nothing

        Try

            ' The password box is editable only when the employee permission check passes.
            ' Otherwise the password is shown but locked.
            txtpass.Enabled = Mdl_相关函数_员工.OC_Check_Ygqx("更改会员密码", False, "")

            ' LbSou_hykh keeps the card number as loaded. BtnChg_Click compares it with txthykh to
            ' detect a renumbering and passes it to HY_Chg as the record to update.
            LbSou_hykh.Text = Hyxx.Hykh
            txthykh.Text = Hyxx.Hykh
            TxTxm.Text = Hyxx.Xm
            txtzk.Text = Hyxx.Zk.ToString(OC_format_ZK_Xsd)
            txtzjh.Text = Hyxx.Zjh

            ' Setting a NumericUpDown Value outside Minimum..Maximum throws, so each birth part is
            ' clamped first and written back into Hyxx. For example, a month of 0 with a Minimum
            ' of 1 is stored as 1.
            If Hyxx.Sr_Year < Me.NUDsr_year.Minimum Then Hyxx.Sr_Year = Me.NUDsr_year.Minimum
            If Hyxx.Sr_Year > Me.NUDsr_year.Maximum Then Hyxx.Sr_Year = Me.NUDsr_year.Maximum
            If Hyxx.Sr_Month < Me.NUDsr_month.Minimum Then Hyxx.Sr_Month = Me.NUDsr_month.Minimum
            If Hyxx.Sr_Month > Me.NUDsr_month.Maximum Then Hyxx.Sr_Month = Me.NUDsr_month.Maximum
            If Hyxx.Sr_Day < Me.NUDsr_day.Minimum Then Hyxx.Sr_Day = Me.NUDsr_day.Minimum
            If Hyxx.Sr_Day > Me.NUDsr_day.Maximum Then Hyxx.Sr_Day = Me.NUDsr_day.Maximum

            NUDsr_year.Value = Hyxx.Sr_Year
            NUDsr_month.Value = Hyxx.Sr_Month
            NUDsr_day.Value = Hyxx.Sr_Day

            txtdh.Text = Hyxx.Dh
            txtsj.Text = Hyxx.Sj
            txtdz.Text = Hyxx.Dz
            txtemail.Text = Hyxx.Email
            ' wxhy is kept as text, and only "是" ticks the box. Write_xx_To_HY writes back "是" or
            ' "否".
            chkwxhy.Checked = IIf(Hyxx.wxhy = "是", True, False)
            txtwxopenid.Text = Hyxx.wxopenid

            txtqq.Text = Hyxx.Qq

            CmbLb.Text = Hyxx.Lb
            ' When Check_CMB_samp_strval returns False, the store name is added to the list before
            ' it is selected.
            If Check_CMB_samp_strval(cmbstorename, Hyxx.StoreName) = False Then
                cmbstorename.Items.Add(Hyxx.StoreName)
            End If
            cmbstorename.Text = Hyxx.StoreName

            ' Any mode other than Dx selects the typed-password option.
            If Hyxx.Pass_Check_Mode = Hy_Pass_Check_Mode.Dx Then
                optpass_dx.Checked = True
            Else
                optpass_input.Checked = True
            End If
            txtpass.Text = Hyxx.Pass
            chkstop.Checked = Hyxx.Stop_Flag
            chknoyh.Checked = Hyxx.Noyh_Flag



            txtknye.Text = Hyxx.Knye.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtJE_LsWfQk.Text = Hyxx.JE_LsWfQk.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtJE_SjYe.Text = Hyxx.JE_SjYe.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtJE_Allow_TzXf_Sx.Text = Hyxx.JE_Allow_TzXf_Sx.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtJE_SyKyed.Text = Hyxx.JE_SyKyed.ToString(Mdl_全局变量.LOA_Str_dj_xsd)


            txtbz.Text = Hyxx.Bz
            DTPcreat_rq.Value = Hyxx.Creat_Rq
            txtXfcs_AlreadyUse1.Text = Hyxx.Xfcs_AlreadyUse
            txtnewsale_rq.Text = Hyxx.NewSale_Rq
            txtsaletotalje.Text = Hyxx.SaleTotalJe.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtMaxJe.Text = Hyxx.MaxJe.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtFdspfdje.Text = Hyxx.FdspFdJe.ToString(Mdl_全局变量.LOA_Str_dj_xsd)
            txtFdspSaleJe.Text = Hyxx.FdspSaleJe.ToString(Mdl_全局变量.LOA_Str_dj_xsd)

            chknochg.Checked = Hyxx.NoChg_flag
            txtjfds.Text = Hyxx.Jfds.ToString(OC_format_Num)
            chkxfcs.Checked = Hyxx.Xfcs_Flag
            txtxfcs.Text = Hyxx.Xfcs.ToString(OC_format_Num)
            txtXfcs_AlreadyUse2.Text = Hyxx.Xfcs_AlreadyUse.ToString(OC_format_Num)
            ' Remaining uses equal the total minus the used count. For example, Xfcs 10 and 3 used
            ' show 7. Txtxfcs_Validated recomputes the same figure when the total is edited.
            txtxfcs_sy.Text = (Hyxx.Xfcs - Hyxx.Xfcs_AlreadyUse).ToString(OC_format_Num)
            chkxfsj.Checked = Hyxx.Xfsj_Flag
            DTPXfsj_Start.Value = Hyxx.Xfsj_Start
            DTPXfsj_End.Value = Hyxx.Xfsj_End
            txttjr.Text = Hyxx.Tjr
            Chkxgsp.Checked = Hyxx.Xgsp_Flag

            ' When Xgsp_spbh is Nothing, the grid is left as it was. Otherwise each code gets a
            ' row numbered from 1 in 序号, then blank rows follow. For example, three codes (upper
            ' bound 2) add 48 blank rows numbered 4 to 51.
            If IsNothing(Hyxx.Xgsp_spbh) = False Then
                Dt.Rows.Clear()
                Dim Dr As DataRow
                For i = 0 To Hyxx.Xgsp_spbh.GetUpperBound(0)
                    Dr = Dt.NewRow
                    Dr("序号") = i + 1
                    Dr("商品编号") = Hyxx.Xgsp_spbh(i)
                    Dt.Rows.Add(Dr)
                Next
                '有可能出现数组中数据超过50的情况，加以判断，
                For i = 1 To 50 - Hyxx.Xgsp_spbh.GetUpperBound(0)
                    Dr = Dt.NewRow
                    Dr("序号") = Dt.Rows.Count + 1
                    Dr("商品编号") = ""
                    Dt.Rows.Add(Dr)
                Next
                ' Write_xx_To_HY reads the 商品编号 cells back from this grid, so the rows bound here
                ' are what gets saved.
                Me.DGV.DataSource = Dt
            End If

            '读取及显示专柜分点数
            Find_sp(Hyxx.Hykh)


        Catch ex As Exception
            ' The message shows the exception text, and Finally still restores the cursor after
            ' this exit.
            MsgBox("读取会员信息失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, )
            Exit Sub
        Finally


            If Not IsNothing(myreader) Then myreader.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Txtzk_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtzk.Validated
        ' When Check_TextBox_To_ZK returns False, focus goes back to the discount box.
        If Check_TextBox_To_ZK(sender) = False Then sender.focus()
    End Sub

    ''' <summary>
    ''' The count is converted with CType to Integer, so text such as "2.5" becomes 2 and the box is
    ''' rewritten as "2". Non-numeric text throws and is reported. Negative values are rejected, and
    ''' focus returns to the box in either case.
    ''' </summary>
    Private Sub Txtxfcs_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtxfcs.Validated

        Dim mytxtbox As TextBox = CType(sender, TextBox)

        Dim myzk As Decimal
        Try
            myzk = CType(mytxtbox.Text, Integer)
        Catch ex As Exception
            MsgBox("消费次数录入有误，请检查！", MsgBoxStyle.Critical, )
            mytxtbox.Focus()
            Exit Sub
        End Try

        If myzk < 0 Then
            MsgBox("消费次数有误，请检查！" & vbCrLf & vbCrLf & "消费次数:要求不能小于0，", MsgBoxStyle.Critical, )
            mytxtbox.Focus()
        Else
            mytxtbox.Text = myzk.ToString
            ' The remaining count is the entered total minus the used count shown in
            ' txtXfcs_AlreadyUse2. For example, 10 and 4 give 6.
            Me.txtxfcs_sy.Text = myzk - CType(txtXfcs_AlreadyUse2.Text, Integer)
        End If


    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies every control into Hyxx. Numeric text that fails IsNumeric is stored as 0 rather than
    ''' raising. A last-sale date that fails IsDate is stored as an empty string. Add_hy and
    ''' BtnChg_Click call this right before HY_Add and HY_Chg so that Hyxx carries the edited
    ''' values.
    ''' </summary>
    Private Sub Write_xx_To_HY()

        ' The card number and store name pass through OC_Str_Rules here, the same way txthykh is
        ' processed when confirmed by key in focusmove_Keydown.
        Hyxx.Hykh = OC_Str_Rules(txthykh.Text)
        Hyxx.StoreName = OC_Str_Rules(cmbstorename.Text)
        Hyxx.Xm = TxTxm.Text
        Hyxx.Zk = txtzk.Text
        Hyxx.Zjh = txtzjh.Text

        ' Builds a zero-padded year-month-day string. For example, 1990, 3 and 7 give
        ' "1990-03-07".
        Hyxx.Sr_Disp = NUDsr_year.Value.ToString("0000") & "-" & NUDsr_month.Value.ToString("00") & "-" & NUDsr_day.Value.ToString("00")
        Hyxx.Sr_Year = NUDsr_year.Value
        Hyxx.Sr_Month = NUDsr_month.Value
        Hyxx.Sr_Day = NUDsr_day.Value
        Hyxx.Dh = txtdh.Text
        Hyxx.Sj = txtsj.Text
        Hyxx.Dz = txtdz.Text
        Hyxx.Email = txtemail.Text
        Hyxx.wxhy = IIf(chkwxhy.Checked = True, "是", "否")
        Hyxx.wxopenid = txtwxopenid.Text


        Hyxx.Qq = txtqq.Text


        Hyxx.Lb = CmbLb.Text
        ' If neither option is checked, Pass_Check_Mode keeps whatever value Hyxx already had.
        If optpass_dx.Checked = True Then Hyxx.Pass_Check_Mode = Hy_Pass_Check_Mode.Dx
        If optpass_input.Checked = True Then Hyxx.Pass_Check_Mode = Hy_Pass_Check_Mode.Pass
        Hyxx.Pass = txtpass.Text
        Hyxx.Stop_Flag = chkstop.Checked
        Hyxx.Noyh_Flag = chknoyh.Checked

        If IsNumeric(txtknye.Text) = True Then
            Hyxx.Knye = CType(txtknye.Text, Decimal)
        Else
            Hyxx.Knye = 0
        End If

        If IsNumeric(txtJE_LsWfQk.Text) = True Then
            Hyxx.JE_LsWfQk = CType(txtJE_LsWfQk.Text, Decimal)
        Else
            Hyxx.JE_LsWfQk = 0
        End If

        If IsNumeric(txtJE_SjYe.Text) = True Then
            Hyxx.JE_SjYe = CType(txtJE_SjYe.Text, Decimal)
        Else
            Hyxx.JE_SjYe = 0
        End If

        If IsNumeric(txtJE_Allow_TzXf_Sx.Text) = True Then
            Hyxx.JE_Allow_TzXf_Sx = CType(txtJE_Allow_TzXf_Sx.Text, Decimal)
        Else
            Hyxx.JE_Allow_TzXf_Sx = 0
        End If

        If IsNumeric(txtJE_SyKyed.Text) = True Then
            Hyxx.JE_SyKyed = CType(txtJE_SyKyed.Text, Decimal)
        Else
            Hyxx.JE_SyKyed = 0
        End If

        Hyxx.Bz = txtbz.Text
        Hyxx.Creat_Rq = DTPcreat_rq.Value
        If IsNumeric(txtXfcs_AlreadyUse1.Text) = True Then
            Hyxx.Xfcs_AlreadyUse = CType(txtXfcs_AlreadyUse1.Text, Integer)
        Else
            Hyxx.Xfcs_AlreadyUse = 0
        End If

        If IsDate(txtnewsale_rq.Text) = True Then
            Hyxx.NewSale_Rq = txtnewsale_rq.Text
        Else
            Hyxx.NewSale_Rq = ""
        End If

        If IsNumeric(txtsaletotalje.Text) = True Then
            Hyxx.SaleTotalJe = CType(txtsaletotalje.Text, Decimal)
        Else
            Hyxx.SaleTotalJe = 0
        End If

        If IsNumeric(txtMaxJe.Text) = True Then
            Hyxx.MaxJe = CType(txtMaxJe.Text, Decimal)
        Else
            Hyxx.MaxJe = 0
        End If

        If IsNumeric(txtFdspfdje.Text) = True Then
            Hyxx.FdspFdJe = CType(txtFdspfdje.Text, Decimal)
        Else
            Hyxx.FdspFdJe = 0
        End If

        If IsNumeric(txtFdspSaleJe.Text) = True Then
            Hyxx.FdspSaleJe = CType(txtFdspSaleJe.Text, Decimal)
        Else
            Hyxx.FdspSaleJe = 0
        End If

        Hyxx.NoChg_flag = chknochg.Checked

        If IsNumeric(txtFdspSaleJe.Text) = True Then
            Hyxx.FdspSaleJe = CType(txtFdspSaleJe.Text, Decimal)
        Else
            Hyxx.FdspSaleJe = 0
        End If

        If IsNumeric(txtjfds.Text) = True Then
            Hyxx.Jfds = CType(txtjfds.Text, Decimal)
        Else
            Hyxx.Jfds = 0
        End If

        Hyxx.Xfcs_Flag = chkxfcs.Checked

        If IsNumeric(txtxfcs.Text) = True Then
            Hyxx.Xfcs = CType(txtxfcs.Text, Decimal)
        Else
            Hyxx.Xfcs = 0
        End If

        If IsNumeric(txtFdspSaleJe.Text) = True Then
            Hyxx.FdspSaleJe = CType(txtFdspSaleJe.Text, Decimal)
        Else
            Hyxx.FdspSaleJe = 0
        End If

        Hyxx.Xfsj_Flag = chkxfsj.Checked
        Hyxx.Xfsj_Start = DTPXfsj_Start.Value
        Hyxx.Xfsj_End = DTPXfsj_End.Value

        Hyxx.Xgsp_Flag = Chkxgsp.Checked

        Hyxx.Tjr = txttjr.Text


        ' Gathers the non-blank 商品编号 cells into Xgsp_spbh, growing the array one slot at a time
        ' with ReDim Preserve. Blank rows are skipped, so grid rows "A", "", "B" give {"A", "B"}.
        ' With no codes, iCount stays -1 and the array becomes Nothing, which Load_hyxx treats as
        ' leaving the grid alone.
        Dim iCount As Integer = -1
        For mk = 0 To Me.DGV.Rows.Count - 1
            If Me.DGV.Rows(mk).Cells("商品编号").Value.ToString <> "" Then
                iCount += 1
                ReDim Preserve Hyxx.Xgsp_spbh(iCount)
                Hyxx.Xgsp_spbh(iCount) = Me.DGV.Rows(mk).Cells("商品编号").Value.ToString
            End If
        Next
        If iCount = -1 Then Hyxx.Xgsp_spbh = Nothing

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Add_hy()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Returns False when HY_Add fails. With Prompt_Flag False, it returns True right after saving
    ''' and leaves the form as it is. Otherwise it confirms, clears the form, and keeps the category
    ''' for the next entry.
    ''' </summary>
    Public Function Add_hy(Optional ByRef Prompt_Flag As Boolean = True) As Boolean
        Me.Cursor = Cursors.WaitCursor

        Write_xx_To_HY()

        ' The category is captured before Clear_Val so that consecutive additions keep the same
        ' category.
        Dim sLb As String = CmbLb.Text

        If HY_Add("增加会员") = False Then
            Me.Cursor = Cursors.Default
            Return False
        End If
        If Prompt_Flag = False Then
            Me.Cursor = Cursors.Default
            Return True
        End If
        MsgBox("会员增加成功！", MsgBoxStyle.Information, )

        Clear_Val()
        ' When the menu option is ticked, the card number box is prefilled from OC_Bh_Add_1
        ' applied to the number just saved in Hyxx.
        If Me.bh_Add_1_ToolStripMenuItem.Checked Then
            txthykh.Text = OC_Bh_Add_1(Hyxx.Hykh)
        End If
        CmbLb.Text = sLb
        txthykh.Focus()

        Me.Cursor = Cursors.Default

        Return True
    End Function

    Private Sub BtnChg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg.Click
        ' A change needs a member loaded through Load_hyxx, because LbSou_hykh is set only there.
        If LbSou_hykh.Text = "" Then
            MsgBox("您还没有选择要修改的会员！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' If the card number was edited, the user must confirm moving the record from the old
        ' number to the new one. Answering No returns focus to the card number box.
        If LbSou_hykh.Text <> txthykh.Text Then
            If MessageBox.Show("您确认要更将原卡号:" & LbSou_hykh.Text & " 变更为新卡号:" & txthykh.Text & " 吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                txthykh.Focus()
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Write_xx_To_HY()

        If HY_Chg(LbSou_hykh.Text) = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default

        MsgBox("会员更改成功！", MsgBoxStyle.Information)
        Clear_Val()

        Exit Sub
    End Sub

    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        ' Get_Simp_Hykh starts from the current text. An empty result means nothing was picked,
        ' and the form stays as it is.
        txthykh.Text = Get_Simp_Hykh(txthykh.Text, "综合查询")
        If txthykh.Text = "" Then Exit Sub
        Call Load_hyxx(txthykh.Text, False)
        Exit Sub
    End Sub

    '辅助控件间切换
    Private Sub focusmove_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtzjh.KeyDown, txthykh.KeyDown, CmbLb.KeyDown, txtzk.KeyDown, TxTxm.KeyDown, txtknye.KeyDown, txtdz.KeyDown, txtsj.KeyDown, txtdh.KeyDown, NUDsr_day.KeyDown, NUDsr_month.KeyDown, NUDsr_year.KeyDown, txtJE_Allow_TzXf_Sx.KeyDown, txtpass.KeyDown, chknoyh.KeyDown, chkstop.KeyDown, txtFdspfdje.KeyDown, txtsaletotalje.KeyDown, txtFdspSaleJe.KeyDown, txtMaxJe.KeyDown, txtnewsale_rq.KeyDown, txtXfcs_AlreadyUse1.KeyDown, chknochg.KeyDown, DTPXfsj_End.KeyDown, DTPXfsj_Start.KeyDown, txtxfcs_sy.KeyDown, txtXfcs_AlreadyUse2.KeyDown, txtxfcs.KeyDown, txtjfds.KeyDown, txtqq.KeyDown, txtemail.KeyDown, txtJE_SyKyed.KeyDown, txtJE_SjYe.KeyDown, txtJE_LsWfQk.KeyDown, cmbstorename.KeyDown, chkwxhy.KeyDown, txtwxopenid.KeyDown, txttjr.KeyDown


        Dim str As String
        ' Proc_Cmb_Key turns the key into a direction word, and only "down" is acted on here. The
        ' inner Select compares upper-cased control names. Controls not listed get no extra action
        ' in this handler.
        str = Proc_Cmb_Key(Me, sender, e)

        Select Case str
            Case "down"
                Select Case sender.Name.ToUpper     '不区分大小写
                Case txthykh.Name.ToUpper
                    ' Confirming the card number tidies it with OC_Str_Rules, then loads the
                    ' member with Clear_Val_Flag False, so an unknown number keeps the other
                    ' fields as typed.
                    txthykh.Text = OC_Str_Rules(txthykh.Text)
                    Load_hyxx(txthykh.Text, False)
                    TxTxm.Focus()
                    Exit Select

                Case txtzk.Name.ToUpper
                    txtzjh.Focus()
                    Exit Select

                Case txtJE_Allow_TzXf_Sx.Name.ToUpper
                    Me.txtpass.Focus()
                    Exit Select

                Case txtpass.Name.ToUpper
                    ' Focus goes to the button panel, then SelectNextControl moves on to the next
                    ' tab stop inside it.
                    Me.Panbtn.Focus()
                    Me.SelectNextControl(Me.Panbtn, True, True, True, True)
                    Exit Select
            End Select

        End Select

    End Sub


    Private Sub BtnCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls.Click
        Clear_Val()
        Exit Sub
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        If txthykh.Text = "" Then
            MsgBox("请先选取一个会员！")
            Exit Sub
        End If

        If MsgBox("您确认要删除会员:" & txthykh.Text & "吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' HY_Del takes an array of card numbers. The one-element array here deletes only the
        ' current member.
        Dim myDelstrcut(-1) As String

        ReDim myDelstrcut(0)
        myDelstrcut(0) = txthykh.Text

        If HY_Del(myDelstrcut, False) = True Then
            MsgBox("会员已被删除！")
            Clear_Val()
        End If

        Exit Sub
    End Sub

    Private Sub Save_xx_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bh_Add_1_ToolStripMenuItem.Click
        ' Flips the option that Add_hy reads to decide whether to prefill the next card number.
        bh_Add_1_ToolStripMenuItem.Checked = Not bh_Add_1_ToolStripMenuItem.Checked
    End Sub


    Private Sub btnjf_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_add.Click
        ' The points dialog gets the current card number. An OK result means it changed the
        ' record, so Load_hyxx reloads with Clear_Val_Flag True.
        Dim myFrm = New frmhyxx_jf_add(True)
        If myFrm Is Nothing OrElse myFrm.IsDisposed Then
            Exit Sub
        End If

        myFrm.txthykh.Text = txthykh.Text

        myFrm.txthykh.Focus()

        If myFrm.ShowDialog = DialogResult.OK Then '返回OK，表明有更改，需要刷新会员信息
            Call Load_hyxx(txthykh.Text, True)
        End If

    End Sub


    Private Sub btnjf_canceluse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_canceluse.Click
        Dim myFrm = New frmhyxx_jf_canceluse(True)
        If myFrm Is Nothing OrElse myFrm.IsDisposed Then
            Exit Sub
        End If

        myFrm.txthykh.Text = txthykh.Text

        myFrm.txthykh.Focus()

        If myFrm.ShowDialog = DialogResult.OK Then '返回OK，表明有更改，需要刷新会员信息
            Call Load_hyxx(txthykh.Text, True)
        End If

    End Sub



    Private Sub btnAdd_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd_Set.Click
        ' ContextMenuStrip.Show with two coordinates uses screen coordinates, which MousePosition
        ' already supplies.
        Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub


    Private Sub btnjf_use_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_use.Click
        Dim myFrm = New frmhyxx_jf_use(True)
        If myFrm Is Nothing OrElse myFrm.IsDisposed Then
            Exit Sub
        End If

        myFrm.txthykh.Text = txthykh.Text

        myFrm.txthykh.Focus()

        If myFrm.ShowDialog = DialogResult.OK Then '返回OK，表明有更改，需要刷新会员信息
            Call Load_hyxx(txthykh.Text, True)
        End If

    End Sub

    Private Sub btncz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncz.Click
        ' A typed but unknown card number can be saved as a new member first. The number is kept
        ' in myhykh because Add_hy clears the form after a prompted save, and the new record is
        ' then reloaded.
        If txthykh.Text <> "" Then
            If HY.is_Exist_hykh(txthykh.Text) = False Then
                If MessageBox.Show("当前会员【" & txthykh.Text & "】不存在，是否要保存为新会员？", "保存", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    Dim myhykh As String = txthykh.Text
                    If Add_hy() = False Then
                        Exit Sub
                    Else
                        Call Load_hyxx(myhykh, True)
                    End If
                End If

            End If
        End If



        ' The recharge dialog opens whether or not a member exists, and the record is reloaded
        ' afterwards regardless of how the dialog closed.
        Dim myFrm = New frmhyxx_hycz(True)
        If myFrm Is Nothing OrElse myFrm.IsDisposed Then
            Exit Sub
        End If

        myFrm.txthykh.Text = txthykh.Text

        myFrm.txthykh.Focus()
        myFrm.ShowDialog()

        Call Load_hyxx(txthykh.Text, True)

    End Sub

    Private Sub btnhyset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnhyset.Click
        ' The settings form is shown without blocking this one, then Set_CurFrm is called with its
        ' btnhy.
        Dim myFrm = New frmset
        If myFrm Is Nothing OrElse myFrm.IsDisposed Then
            Exit Sub
        End If
        myFrm.Show()
        myFrm.Set_CurFrm(myFrm.btnhy)
    End Sub

    ''' <summary>
    ''' The overdraft limit must parse as Decimal, or an error is shown and focus returns to the
    ''' box. Remaining usable credit is the actual balance plus this limit. For example, a balance
    ''' of 200 and a limit of 500 give 700.
    ''' </summary>
    Private Sub txtJE_Allow_TzXf_Sx_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJE_Allow_TzXf_Sx.Validated

        Dim mytxtbox As TextBox = CType(sender, TextBox)
        Dim myval As Decimal

        Try
            myval = CType(mytxtbox.Text, Decimal)
        Catch ex As Exception
            MsgBox("允许透支消费上限录入有误，请检查！", MsgBoxStyle.Critical, )
            mytxtbox.Focus()
            Exit Sub
        End Try

        mytxtbox.Text = myval.ToString


        Me.txtJE_SyKyed.Text = CType(Me.txtJE_SjYe.Text, Decimal) + myval

    End Sub

    Private Sub 点击获取新的会员卡号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 点击获取新的会员卡号ToolStripMenuItem.Click
        ' Replaces whatever is in the card number box with the number returned by Get_HY_New_hykh.
        txthykh.Text = Get_HY_New_hykh()
    End Sub
End Class
