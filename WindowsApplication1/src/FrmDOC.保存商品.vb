' Copies the product shown on this form into the shared SP object, then saves it through SP's add
' or change routine. For both new and changed products, the button handlers also rewrite the
' product's colour set and size set rows in spysz and spcmz. Write_xx_To_SP is the only place that
' fills SP, so each save path runs it immediately before SP.SP_Add or SP.SP_Chg. get_yscm_from_dgv
' collects colour names from the first column of the colour/size grid and size names from its
' column headers. Both button paths stop with a message when either list is empty. Option Compare
' Text makes every = and <> string test here case-insensitive.
Option Compare Text
Imports System.Drawing.Image
Imports WindowsApplication1.MyProg
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

#Region "        经营信息"
    '保存当前商品信息用   从窗口写入数据到_空文件.Spxx中定义商品(空文件.Spxx)的类
#Region "      窗体数据到  SP职Spxx  类"
    ''' <summary>
    ''' Copies every text box, combo, check box and the four price and discount grids into SP.
    ''' Numeric boxes never raise on bad input: "12.5" becomes 12.5, while "" or "abc" becomes 0.
    ''' Each child array ends with at least one element; an empty grid leaves a single element whose
    ''' Spbh is "".
    ''' </summary>
    Public Sub Write_xx_To_SP(ByRef SP As Class_SP)
        Dim i As Integer
        With SP.Spxx
            .Spbh = OC_Str_Rules(TxtSpbh.Text)
            .Spmc = OC_Str_Rules(Txtspmc.Text)
            .Txm = OC_Str_Rules(TxtTxm.Text)
            .Lb = OC_Str_Rules(CmbLb.Text)
            .Dw = OC_Str_Rules(CmbDw.Text)
            .Jj = OC_Str_Rules(cmbjj.Text)
            If IsNumeric(Txtlsj.Text) Then .Lsj = CDec(Txtlsj.Text) Else .Lsj = 0
            If IsNumeric(Txthyj.Text) Then .Hyj = CDec(Txthyj.Text) Else .Hyj = 0
            If IsNumeric(Txtpfj.Text) Then .Pfj = CDec(Txtpfj.Text) Else .Pfj = 0
            If IsNumeric(Txtjhj.Text) Then .Jhj = CDec(Txtjhj.Text) Else .Jhj = 0
            If IsNumeric(Txtdpj.Text) Then .Dpj = CDec(Txtdpj.Text) Else .Dpj = 0
            If IsNumeric(Txtlszk.Text) Then .Lszk = CDec(Txtlszk.Text) Else .Lszk = 0
            If IsNumeric(Txtzdlszk.Text) Then .ZdLszk = CDec(Txtzdlszk.Text) Else .ZdLszk = 0
            If IsNumeric(Txtfdl.Text) Then .Fdl = CDec(Txtfdl.Text) Else .Fdl = 0
            .Jfsp_Flag = Chkjfsp_flag.Checked
            .Stop_Flag = Chkstop_flag.Checked
            .Fdsp_Flag = Chkfdsp_flag.Checked
            .Tjsp_Flag = Chktjsp_flag.Checked
            .Cd = Cmbcd.Text
            .Qtsx = cmbqtsx.Text
            .Pp = cmbpp.Text
            .Hjh = Cmbhjh.Text
            ' Cmz and Ysz both take the raw product number text, without the OC_Str_Rules pass
            ' that .Spbh gets.
            .Cmz = TxtSpbh.Text
            .Ysz = TxtSpbh.Text
            .Khao = OC_Str_Rules(txtKhao.Text) : .Ys = cmbys.Text : .Cm = cmbcm.Text
            If IsNumeric(Txtkcxx.Text) Then .KcXx = CDec(Txtkcxx.Text) Else .KcXx = 0
            If IsNumeric(Txtkcsx.Text) Then .KcSx = CDec(Txtkcsx.Text) Else .KcSx = 0
            If IsNumeric(Txtcbj.Text) Then .Cbj = CDec(Txtcbj.Text) Else .Cbj = 0
            If IsNumeric(txtzhjhj.Text) Then .Zhjhj = CDec(txtzhjhj.Text) Else .Zhjhj = 0
            ' A text that IsDate accepts is reformatted with OC_format_DateTime; anything else is
            ' stored as "", not as a default date.
            If IsDate(txtZhjhsj.Text) Then .Zhjhsj = CDate(txtZhjhsj.Text).ToString(OC_format_DateTime) Else .Zhjhsj = ""
            If IsDate(txtZhsalesj.Text) Then .Zhsalesj = CDate(txtZhsalesj.Text).ToString(OC_format_DateTime) Else .Zhsalesj = ""
            If IsNumeric(txttotalsalesl.Text) Then .TotalSaleSL = CDec(txttotalsalesl.Text) Else .TotalSaleSL = 0
            If IsNumeric(txttotaljhsl.Text) Then .TotalJhSL = CDec(txttotaljhsl.Text) Else .TotalJhSL = 0
            ' The picture file name is kept only while the picture box actually shows an image, so
            ' leftover text in txtpic_filename is dropped when there is none.
            If picsp.Image Is Nothing Then
                .Pic_Path_Filename = ""
            Else
                .Pic_Path_Filename = txtpic_filename.Text
            End If
            .SPjj = OC_Str_Rules_BZ(Txtspjj.Text)
            ' Stock quantity is always written as 0 here, whatever was loaded before.
            .Kcsl = 0
            With DGVyscmzjm
                ' i counts the non-blank grid cells found, with -1 meaning none yet. Zjm grows by
                ' one per filled cell: 2 colour rows by 3 size columns with 4 filled cells gives
                ' Zjm(0) to Zjm(3).
                i = -1
                If .RowCount > 0 Then
                    Dim ys As String
                    Dim cm As String
                    Dim val As String
                    For row As Integer = 0 To .Rows.Count - 1
                        ' Starting at column 1 skips the first column, which holds the colour
                        ' names rather than size values.
                        For column As Integer = 1 To .Columns.Count - 1
                            ys = .Rows(row).Cells("颜色\尺码").Value.ToString
                            cm = .Columns(column).Name.ToString
                            val = OC_DbFiledVal_Ret_StrVal(.Rows(row).Cells(column).Value)
                            ' Blank cells produce no Zjm entry, so only combinations that have a
                            ' value are saved.
                            If val <> "" Then
                                i += 1
                                ReDim Preserve SP.Zjm(i)
                                SP.Zjm(i).Spbh = SP.Spxx.Spbh
                                SP.Zjm(i).Ys = ys
                                SP.Zjm(i).Cm = cm
                                SP.Zjm(i).Zjm = val
                            End If
                        Next
                    Next
                End If
                ' With no filled cells, Zjm is reset to one element with an empty Spbh, the same
                ' empty marker used for the arrays below.
                If i = -1 Then
                    ReDim SP.Zjm(0)
                    SP.Zjm(0).Spbh = ""
                End If
            End With
            With DGVStoreNamejg
                If .RowCount > 0 Then
                    ' i is reused as the row index. The plain ReDim at row 0 discards whatever
                    ' Storenamejg held from an earlier save, and later rows extend it with
                    ' Preserve. For example, 3 rows give Storenamejg(0) to Storenamejg(2).
                    For i = 0 To .RowCount - 1
                        If i = 0 Then
                            ReDim SP.Storenamejg(0)
                        Else
                            ReDim Preserve SP.Storenamejg(i)
                        End If
                        SP.Storenamejg(i).Spbh = SP.Spxx.Spbh
                        SP.Storenamejg(i).StoreName = .Rows(i).Cells("门店名称").Value.ToString
                        ' Price, discount, flag and member-price cells are assigned straight from
                        ' the cell values, without the IsNumeric guard used for the text boxes.
                        SP.Storenamejg(i).Lsj = .Rows(i).Cells("零售价").Value
                        SP.Storenamejg(i).Lszk = .Rows(i).Cells("零售折扣").Value
                        SP.Storenamejg(i).UseFlag_YesNo = .Rows(i).Cells("有效").Value
                        SP.Storenamejg(i).Hjh = .Rows(i).Cells("货架号").Value.ToString
                        SP.Storenamejg(i).Hyj = .Rows(i).Cells("会员价").Value
                    Next
                Else
                    ReDim SP.Storenamejg(0)
                    SP.Storenamejg(0).Spbh = ""
                End If
            End With
            With DGVkhjg
                If .RowCount > 0 Then
                    For i = 0 To .RowCount - 1
                        If i = 0 Then
                            ReDim SP.Pfdj(0)
                        Else
                            ReDim Preserve SP.Pfdj(i)
                        End If
                        SP.Pfdj(i).Spbh = SP.Spxx.Spbh
                        SP.Pfdj(i).Khbh = .Rows(i).Cells("客户编号").Value.ToString
                        ' The customer's own product number is always written empty.
                        SP.Pfdj(i).Khspbh = ""
                        SP.Pfdj(i).Dj = .Rows(i).Cells("单价").Value.ToString
                        SP.Pfdj(i).Sl = .Rows(i).Cells("客户购买数").Value.ToString
                        SP.Pfdj(i).Rq_Str = .Rows(i).Cells("最后发生日期").Value.ToString
                    Next
                Else
                    ReDim SP.Pfdj(0)
                    SP.Pfdj(0).Spbh = ""
                End If
            End With
            With DGVgysjg
                If .RowCount > 0 Then
                    For i = 0 To .RowCount - 1
                        If i = 0 Then
                            ReDim SP.Jhdj(0)
                        Else
                            ReDim Preserve SP.Jhdj(i)
                        End If
                        SP.Jhdj(i).Spbh = SP.Spxx.Spbh
                        SP.Jhdj(i).Gysbh = .Rows(i).Cells("供应商编号").Value.ToString
                        SP.Jhdj(i).Dj = .Rows(i).Cells("单价").Value.ToString
                        SP.Jhdj(i).Sl = .Rows(i).Cells("供应商采购数").Value.ToString
                        SP.Jhdj(i).Rq_Str = .Rows(i).Cells("最后发生日期").Value.ToString
                    Next
                Else
                    ReDim SP.Jhdj(0)
                    SP.Jhdj(0).Spbh = ""
                End If
            End With
            With DGVhylbzk
                If .RowCount > 0 Then
                    For i = 0 To .RowCount - 1
                        If i = 0 Then
                            ReDim SP.Hyzk(0)
                        Else
                            ReDim Preserve SP.Hyzk(i)
                        End If
                        SP.Hyzk(i).Spbh = SP.Spxx.Spbh
                        SP.Hyzk(i).Hylb = .Rows(i).Cells("会员类别").Value.ToString
                        SP.Hyzk(i).Zk = .Rows(i).Cells("折扣").Value.ToString
                    Next
                Else
                    ReDim SP.Hyzk(0)
                    SP.Hyzk(0).Spbh = ""
                End If
            End With
        End With
    End Sub
#End Region

    '从窗口中获取已定义的颜色和尺码
    Private Sub get_yscm_from_dgv(ByRef ys_num As Integer, ByRef ysstr As String, ByRef ysarr() As String, ByRef cm_num As Integer, ByRef cmstr As String, ByRef cmarr() As String)
        ' All outputs are reset first, so values left in the caller's variables never leak into
        ' the result.
        ysstr = ""
        ys_num = -1
        ysarr = Nothing
        cmstr = ""
        cm_num = -1
        cmarr = Nothing
        Dim val As String
        For i As Integer = 0 To DGVyscmzjm.Rows.Count - 1
            val = DGVyscmzjm.Rows(i).Cells(0).Value
            ' Skips the header label, the subtotal row "小计" and empty cells. An empty cell's value
            ' also compares equal to "", so it is skipped as well.
            If val = "颜色\尺码" Or val = "小计" Or val = "" Then
            Else
                ys_num += 1
                ReDim Preserve ysarr(ys_num)
                ysarr(ys_num) = val
                ysstr = ysstr & val & "|"
            End If
        Next
        ' Removes the trailing separator: rows 红 and 蓝 build "红|蓝|", which becomes "红|蓝".
        ysstr = ysstr.Trim("|")
        ' Scans from column 0, whose header name is filtered out below. Columns "颜色\尺码", "S", "M"
        ' and "小计" give "S|M".
        For i As Integer = 0 To DGVyscmzjm.Columns.Count - 1
            val = DGVyscmzjm.Columns(i).Name
            If val = "颜色\尺码" Or val = "小计" Or val = "" Then
            Else
                cm_num += 1
                ReDim Preserve cmarr(cm_num)
                cmarr(cm_num) = val
                cmstr = cmstr & val & "|"
            End If
        Next
        cmstr = cmstr.Trim("|")
    End Sub
    '增加商品代码
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' The button path clears the window afterwards and lets SP_Add show its prompts.
        Save_Add(True, True)
    End Sub
    ''' <summary>
    ''' Returns True only after SP_Add succeeds and both set rows are rewritten. Clear_Windows
    ''' decides whether the form is reset and the next number suggested, and Prompt_Flag is passed
    ''' through to SP_Add.
    ''' </summary>
    Public Function Save_Add(Clear_Windows As Boolean, Prompt_Flag As Boolean) As Boolean
        Dim ys_num As Integer = -1
        Dim ysstr As String = ""
        Dim ysarr() As String = Nothing
        Dim cm_num As Integer = -1
        Dim cmstr As String = ""
        Dim cmarr() As String = Nothing
        get_yscm_from_dgv(ys_num, ysstr, ysarr, cm_num, cmstr, cmarr)
        ' A product added by style number (frmdoc_khao, frmdoc_yw_add) has its own colour and size.
        If ysstr = "" And cmbys.Text <> "" Then ysstr = cmbys.Text : cmstr = cmbcm.Text
        If ysstr = "" Then
            MessageBox.Show("请先定义商品的颜色!")
            Return False
        End If
        If cmstr = "" Then
            MessageBox.Show("请先定义商品的尺码!")
            Return False
        End If
        Me.Cursor = Cursors.WaitCursor
        ' SP is refreshed from the screen immediately before SP_Add, so it holds the current form
        ' values.
        Write_xx_To_SP(SP)
        ' The category is kept aside because Clear_Val may empty the combo; it is put back after
        ' the reset.
        Dim lb As String = Me.CmbLb.Text
        If SP.SP_Add("增加商品", Prompt_Flag) = False Then
            Me.Cursor = Cursors.Default
            Return False
        End If
        ' Delete-then-insert keeps a single colour row per product number. Quotes are doubled, so
        ' number A'1 is written as 'A''1'.
        CNmain.RunSql("delete * from  spysz where 名称='" & Replace(TxtSpbh.Text, "'", "''") & "'")
        CNmain.RunSql("insert into spysz (名称,颜色) values ('" & Replace(TxtSpbh.Text, "'", "''") & "','" & Replace(ysstr, "'", "''") & "')")
        CNmain.RunSql("delete * from  spcmz where 名称='" & Replace(TxtSpbh.Text, "'", "''") & "'")
        CNmain.RunSql("insert into spcmz (名称,尺码) values ('" & Replace(TxtSpbh.Text, "'", "''") & "','" & Replace(cmstr, "'", "''") & "')")
        If Clear_Windows = True Then
            ' The number is captured before Clear_Val can empty the box, because OC_Bh_Add_1
            ' derives the next number from it.
            Dim sphh As String = TxtSpbh.Text
            If Save_xx_ToolStripMenuItem.Checked = False Then
                Clear_Val(True)
            End If
            If bh_Add_1_ToolStripMenuItem.Checked = True Then
                TxtSpbh.Text = OC_Bh_Add_1(sphh)
            End If
        End If
        Me.CmbLb.Text = lb

        TxtSpbh.Focus()
        Me.Cursor = Cursors.Default
        Return True
    End Function
    '修改商品代码
    Private Sub BtnChg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg.Click
        ' LbSou_Spbh holds the number of the loaded product; when it is empty there is nothing to
        ' change.
        If LbSou_Spbh.Text = "" Then
            MsgBox("您还没有选择要修改的商品！", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The comparison is case-insensitive, so changing only the letter case of a number skips
        ' this confirmation.
        If LbSou_Spbh.Text <> TxtSpbh.Text Then
            If MessageBox.Show("您确认要更将原编号:" & LbSou_Spbh.Text & " 变更为新编号:" & TxtSpbh.Text & " 吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                TxtSpbh.Focus()
                Exit Sub
            End If
        End If
        Dim ys_num As Integer = -1
        Dim ysstr As String = ""
        Dim ysarr() As String = Nothing
        Dim cm_num As Integer = -1
        Dim cmstr As String = ""
        Dim cmarr() As String = Nothing
        get_yscm_from_dgv(ys_num, ysstr, ysarr, cm_num, cmstr, cmarr)
        If ysstr = "" Then
            MessageBox.Show("请先定义商品的颜色!")
            Exit Sub
        End If
        If cmstr = "" Then
            MessageBox.Show("请先定义商品的尺码!")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Write_xx_To_SP(SP)
        ' The old number is passed so SP_Chg can locate the stored record even when the number was
        ' edited.
        If SP.SP_Chg(LbSou_Spbh.Text, "更改商品", True) = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        '更新商品颜色集
        CNmain.RunSql("delete * from  spysz where 名称='" & Replace(LbSou_Spbh.Text, "'", "''") & "'")
        ' Rows are deleted under both the old and the new number, so after a rename there is no
        ' stale row left under the old number and no duplicate under the new one.
        CNmain.RunSql("delete * from  spysz where 名称='" & Replace(TxtSpbh.Text, "'", "''") & "'")
        CNmain.RunSql("insert into spysz (名称,颜色) values ('" & Replace(TxtSpbh.Text, "'", "''") & "','" & Replace(ysstr, "'", "''") & "')")
        '更新商品尺码集
        CNmain.RunSql("delete * from  spcmz where 名称='" & Replace(LbSou_Spbh.Text, "'", "''") & "'")
        CNmain.RunSql("delete * from  spcmz where 名称='" & Replace(TxtSpbh.Text, "'", "''") & "'")
        CNmain.RunSql("insert into spcmz (名称,尺码) values ('" & Replace(TxtSpbh.Text, "'", "''") & "','" & Replace(cmstr, "'", "''") & "')")
        Me.Cursor = Cursors.Default
        If Save_xx_ToolStripMenuItem.Checked = False Then
            Clear_Val(False)
        Else
            TxtSpbh.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the Change button, this path checks no colours or sizes, leaves spysz and spcmz
    ''' untouched, and asks about renumbering only when Prompt_Flag is True.
    ''' </summary>
    Public Function Save_chg(Prompt_Flag As Boolean) As Boolean
        If LbSou_Spbh.Text = "" Then
            MsgBox("您还没有选择要修改的商品！", MsgBoxStyle.Information)
            Return False
        End If
        If Prompt_Flag = True Then
            If LbSou_Spbh.Text <> TxtSpbh.Text Then
                If MessageBox.Show("您确认要更将原编号:" & LbSou_Spbh.Text & " 变更为新编号:" & TxtSpbh.Text & " 吗？", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then
                    TxtSpbh.Focus()
                    Return False
                End If
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        Write_xx_To_SP(SP)
        If SP.SP_Chg(LbSou_Spbh.Text, "更改商品", Prompt_Flag) = False Then
            Me.Cursor = Cursors.Default
            Return False
        End If
        Me.Cursor = Cursors.Default
        If Save_xx_ToolStripMenuItem.Checked = False Then
            Clear_Val(False)
        Else
            TxtSpbh.Focus()
        End If
        Return True
    End Function

    Private Sub BtnSelect_spbh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_spbh.Click
        ' Any exception in the find dialog is swallowed by the empty Catch; Finally still returns
        ' focus to the number box.
        Try
            Dim frmfind As frmDoc_Find
            frmfind = New frmDoc_Find
            If frmfind Is Nothing OrElse frmfind.IsDisposed = True Then
                Exit Sub
            End If
            frmfind.Set_Window_Work_State("单选")
            frmfind.PanTv.Visible = True
            If TxtSpbh.Text <> "" Then
                frmfind.UC_find_windows_sp1.Txtspbh.Text = TxtSpbh.Text
                ' Pre-filters the find dialog to numbers containing the typed text, with quotes
                ' doubled inside the like pattern.
                frmfind.Set_Window_Findsql("新商品信息.[商品编号] like '%" & Replace(TxtSpbh.Text, "'", "''") & "%'", False)
            End If
            frmfind.WindowState = FormWindowState.Normal
            If frmfind.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The dialog runs in single-select mode, so the first selected product is the one
                ' loaded.
                Me.Load_Spxx(frmfind.Select_SP_2(0), False)
                Cur_skip()
            End If
            frmfind.Dispose()
        Catch ex As Exception
        Finally
            TxtSpbh.Focus()
        End Try
    End Sub

#End Region


    Private Sub CmbLb_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLb.SelectedValueChanged
        ' Automatic numbering runs only while this menu option is checked.
        If 当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Checked = False Then
            Exit Sub
        End If
        ' A new number is generated when the number box is empty, or when it has text but the name
        ' is still empty, so a number typed without a name is replaced.
        If (TxtSpbh.Text = "") Or (TxtSpbh.Text <> "" And Txtspmc.Text = "") Then
            TxtSpbh.Text = SP.Get_SP_New_SPBH(CmbLb.Text)
        End If
    End Sub

End Class
