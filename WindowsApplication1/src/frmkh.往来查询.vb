' Customer record form: it moves focus between entry fields from the keyboard, deletes or clears
' the customer, and keeps the total-amount field formatted and mirrored into txtzyis. It also
' opens report windows and new sales-document windows for the customer code in Txtbh, and fills
' DGV with that customer's sales lines over a date range. Txtbh.Text is the key that nearly every
' handler reads. Disa_Focus_Flag is shared between BtnDel, which sets it after putting focus back
' on Txtbh, and focusmove_up, which consumes it on the next key release.
Option Compare Text

Imports WindowsApplication1.Mdl_全局变量
Imports WindowsApplication1.MyProg

Partial Public Class frmkh
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared KeyUp handler for the entry fields. Proc_Cmb_Key turns the key event into "up" or
    ''' "down", and only the fields named in the Select Case branches get an explicit target. For
    ''' any other field this handler does nothing, and focus is left to other code or the tab order.
    ''' </summary>
    Private Sub focusmove_up(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles Txtbh.KeyUp, _
                    TxtDh.KeyUp, TxtLxr1.KeyUp, TxtMc.KeyUp, Txthttp.KeyUp, txtsh.KeyUp, CmbKhh1.KeyUp, _
                    Txtzh1.KeyUp, cmbkhh2.KeyUp, txtzh2.KeyUp, cmbkhh4.KeyUp, _
                    txtzh4.KeyUp, cmbkhh3.KeyUp, txtzh3.KeyUp, TxtSj.KeyUp, _
                    TxtDz.KeyUp, Txtemail.KeyUp, txtqq.KeyUp, _
                    txtqq3.KeyUp, txtemail3.KeyUp, txtsj3.KeyUp, txtdh3.KeyUp, txtzw3.KeyUp, _
                    TxtLxr3.KeyUp, txtqq2.KeyUp, txtemail2.KeyUp, txtsj2.KeyUp, txtdh2.KeyUp, txtzw2.KeyUp, _
                    TxtLxr2.KeyUp, txtqq1.KeyUp, txtemail1.KeyUp, txtsj1.KeyUp, txtdh1.KeyUp, txtzw1.KeyUp, Txtcz.KeyUp, Txtyb.KeyUp, _
                    cmbstorename.KeyUp, chkstop.KeyUp, CmbLb.KeyUp, chkdj_val_yxjy.KeyUp, _
                    txtqkqx.KeyUp, txtqksx.KeyUp, txtzje.KeyUp, cmbdj_val_type.KeyUp, cmbxydj.KeyUp, _
                    cmbjyfw.KeyUp, cmbfhfs.KeyUp, cmbjsfs.KeyUp     '由上到下移动 
        ' A True flag was set by BtnDel after it refocused Txtbh. The first key release that
        ' follows is swallowed and the flag is reset, so that release does not trigger navigation
        ' or reload the customer.
        If Disa_Focus_Flag = True Then
            Disa_Focus_Flag = False
            Exit Sub
        End If

        Dim key As String
        key = Proc_Cmb_Key(Me, sender, e)
        If key = "up" Then
            ' The names are upper-cased on both sides, and Option Compare Text already makes the
            ' Select Case comparison case-insensitive.
            Select Case sender.Name.ToUpper
                Case Txtbh.Name.ToUpper
                    Txtbh.Focus()
            End Select

        ElseIf key = "down" Then                '下键
            Select Case sender.Name.ToUpper
                Case Txtbh.Name.ToUpper
                    ' The code is normalized by OC_Str_Rules before Load_Khxx reads the customer,
                    ' so the lookup and the text box use the same form of the code.
                    Txtbh.Text = OC_Str_Rules(Txtbh.Text)
                    Load_Khxx(Txtbh.Text, False)
                    TxtMc.Focus()
                Case TxtMc.Name.ToUpper
                    CmbLb.Focus()
                Case txtzje.Name.ToUpper
                    ' Both buttons are checked in turn, so when both are visible and enabled,
                    ' BtnChg ends up with focus because it is focused second.
                    If BtnAdd.Visible = True And BtnAdd.Enabled = True Then
                        BtnAdd.Focus()
                    End If
                    If BtnChg.Visible = True And BtnChg.Enabled = True Then
                        BtnChg.Focus()
                    End If
                    Exit Sub
                Case txtqksx.Name.ToUpper
                    If txtzje.Enabled = True Then
                        txtzje.Focus()
                    Else
                        ' When the total field is disabled, focus goes to the next tab stop after
                        ' PanBtn. The search is forward, includes nested children and wraps
                        ' around.
                        PanBtn.Focus()
                        Me.SelectNextControl(PanBtn, True, True, True, True)
                    End If
                    Exit Sub
                Case chkstop.Name.ToUpper
                    cmbdj_val_type.Focus()
                    Exit Sub
            End Select
        End If
    End Sub
 
    Private Sub BtnCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls.Click
        Clear_Val()
    End Sub
    ''' <summary>
    ''' Exit Sub inside the Try still runs the Finally block. So on an empty code, a "No" answer, a
    ''' failed delete or an exception, the cursor is reset, Txtbh is refocused and Disa_Focus_Flag
    ''' is set. The fields are cleared only when KH_Del returns True for the one-element code array.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Try
            If Txtbh.Text = "" Then
                MsgBox("请先选取一个客户！")
                Exit Sub
            End If
            If MsgBox("您确认要删除客户:" & Txtbh.Text & "吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
            Dim Del_val_array(0) As String
            Del_val_array(0) = Txtbh.Text
            If Kh.KH_Del(Del_val_array) = True Then
                MsgBox("客户已被删除！")
                Clear_Val()
            End If
        Catch ex As Exception
            MsgBox("删除客户出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        Finally
            Me.Cursor = Cursors.Default
            Txtbh.Focus()
            Disa_Focus_Flag = True
        End Try
    End Sub

    ''' <summary>
    ''' Read-only mode leaves the text untouched. Non-numeric input, including an empty box, becomes
    ''' 0 in the LOA_Str_dj_xsd format, and numeric input is re-rendered through Decimal with the
    ''' same format.
    ''' </summary>
    Private Sub txtzje_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtzje.LostFocus
        If txtzje.ReadOnly = True Then Exit Sub
        If IsNumeric(txtzje.Text) = False Then
            txtzje.Text = 0.ToString(LOA_Str_dj_xsd)
        Else
            txtzje.Text = CDec(txtzje.Text).ToString(LOA_Str_dj_xsd)
        End If
        txtzyis.Text = txtzje.Text
    End Sub

    ''' <summary>
    ''' Keeps txtzyis equal to txtzje while typing. The reformatting in LostFocus also raises this
    ''' event, so txtzyis ends with the formatted value.
    ''' </summary>
    Private Sub txtzje_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtzje.TextChanged
        txtzyis.Text = txtzje.Text
    End Sub

    Private Sub btnGet_spbh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGet_spbh.Click
        ' The new code is generated from the category text currently in CmbLb, so the category
        ' should be chosen before pressing this button.
        Txtbh.Text = Kh.Get_KH_New_khbh(CmbLb.Text)
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help("客户信息")
    End Sub

#Region "-----------下面是右键点报表所显示的菜单-------------------"

    ''' <summary>
    ''' Each report item follows the same order: it requires a customer code, shows the report form,
    ''' puts the code into the form's Uc_kh1 selector, and only then runs the query, so the query
    ''' uses this customer.
    ''' </summary>
    Private Sub MnuReport_khyszb_Click(sender As Object, e As EventArgs) Handles MnuReport_khyszb.Click
        If Txtbh.Text = "" Then MessageBox.Show("客户编号为空，请先录入！") : Exit Sub
        Dim Frm_khyszb = New frmreport_khyszb
        If Frm_khyszb Is Nothing OrElse Frm_khyszb.IsDisposed = True Then
            Exit Sub
        End If
        Frm_khyszb.Show()
        Frm_khyszb.Uc_kh1.SetBh(Txtbh.Text)
        Frm_khyszb.Find_sp()
    End Sub


    Private Sub MnuReport_skd_Find_Click(sender As Object, e As EventArgs) Handles MnuReport_Skd_Find.Click
        If Txtbh.Text = "" Then MessageBox.Show("客户编号为空，请先录入！") : Exit Sub
        Dim Frm_Skd_Find = New frmsk_find
        If Frm_Skd_Find Is Nothing OrElse Frm_Skd_Find.IsDisposed = True Then
            Exit Sub
        End If
        Frm_Skd_Find.Show()
        Frm_Skd_Find.Uc_kh1.SetBh(Txtbh.Text)
        Frm_Skd_Find.Find_sp()
    End Sub
    Private Sub MnuReport_SpSaleHz_Click(sender As Object, e As EventArgs) Handles MnuReport_SpSaleHz.Click
        If Txtbh.Text = "" Then MessageBox.Show("客户编号为空，请先录入！") : Exit Sub
        Dim Frm_Sphz = New frmreport_spxshzb
        If Frm_Sphz Is Nothing OrElse Frm_Sphz.IsDisposed = True Then
            Exit Sub
        End If
        Frm_Sphz.Show()
        Frm_Sphz.Uc_kh1.SetBh(Txtbh.Text)
        Frm_Sphz.Find_sp()
    End Sub
    Private Sub MnuReport_khjehz_Click(sender As Object, e As EventArgs) Handles MnuReport_Khjehz.Click
        If Txtbh.Text = "" Then MessageBox.Show("客户编号为空，请先录入！") : Exit Sub
        Dim Frm_khhz = New frmreport_khxshzb
        If Frm_khhz Is Nothing OrElse Frm_khhz.IsDisposed = True Then
            Exit Sub
        End If
        Frm_khhz.Show()
        Frm_khhz.Uc_kh1.SetBh(Txtbh.Text)
        Frm_khhz.Find_sp()
    End Sub
    Private Sub MnuReport_SaleSpQd_Click(sender As Object, e As EventArgs) Handles MnuReport_SaleSpQd.Click
        If Txtbh.Text = "" Then MessageBox.Show("客户编号为空，请先录入！") : Exit Sub
        Dim Frm_sp = New frmreport_khsp
        If Frm_sp Is Nothing OrElse Frm_sp.IsDisposed = True Then
            Exit Sub
        End If
        Frm_sp.Show()
        Frm_sp.Uc_kh1.SetBh(Txtbh.Text)
        ' This report runs Find_sp_mx instead of Find_sp.
        Frm_sp.Find_sp_mx()
    End Sub

#End Region

    Private Sub BtnReport_Click(sender As Object, e As EventArgs) Handles BtnReport.Click
        ' The menu opens at the screen position of the mouse pointer.
        MnuReport.Show(MousePosition.X, MousePosition.Y)
    End Sub

#Region "----------下面是新建销售业务窗口-----------"

    Private Sub 销售预收ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 预收ToolStripMenuItem.Click
        ' These items pass Txtbh.Text as it stands. Unlike the report items, they do not check for
        ' an empty code first.
        Creat_New_Windows_Xsys(Txtbh.Text)
    End Sub
    Private Sub 销售收款ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 收款ToolStripMenuItem.Click
        Creat_New_Windows_Xssk(Txtbh.Text)
    End Sub
    Private Sub 批发销售ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 批发销售ToolStripMenuItem.Click
        Creat_New_Windows_pf_xs(Txtbh.Text)
    End Sub
    Private Sub 批发退货ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 退货ToolStripMenuItem.Click
        Creat_New_Windows_pf_th(Txtbh.Text)
    End Sub
    Private Sub 差价调整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 差价调整ToolStripMenuItem.Click
        Creat_New_Windows_pf_tk(Txtbh.Text)
    End Sub

#End Region

    Private Sub BtnSale_Js_Click(sender As Object, e As EventArgs) Handles BtnSale_Js.Click
        MnuSale.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The key Me.Name & "." & DGV.Name is the same one Find_sp gives as T_table_Name, so
        ' printing and grid display refer to the same grid name. The dialog is disposed explicitly
        ' because ShowDialog does not dispose the form.
        Dim Frm1 = New frmPrnDgv(DGV, Me.Name & "." & DGV.Name, "商品销售明细表", "")
        If Frm1 Is Nothing OrElse Frm1.IsDisposed = True Then
            Exit Sub
        End If
        Frm1.ShowDialog()
        Frm1.Dispose()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub
    ''' <summary>
    ''' Reads sales lines for the customer between DTPrq1 and DTPrq2, adds a row number, profit and
    ''' margin columns, appends a totals row and binds the result to DGV. Cost and profit columns
    ''' are then restricted by Check_Qx.
    ''' </summary>
    Sub Find_sp()
        If Txtbh.Text = "" Then MessageBox.Show("请先选择一个客户！") : Exit Sub
        DGV.DataSource = Nothing
        '----商品编号所在的列----
        Dim SumcolTextCol As String = "商品编号"
        '----要合计的列-----
        Dim Sumcolhj_Cols() As String = _
            {"数量", "销售金额", "销售成本", "销售毛利"}

        Dim ODR As OleDb.OleDbDataReader = Nothing
        Dim DT As New DataTable
        Dim Row_Num As Integer
        Dim Sql As String
        Dim SQL1 As String
        Dim i As Integer
        Dim Class_SDLRD_DT_DGV1 = New Class_SQLRD_DT_DGV
        Dim Rec_Count As String = ""

        Me.Cursor = Cursors.WaitCursor
        Try

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            ' Quantity, amount and cost are multiplied by -1, so a stored 金额 of -120 is shown as
            ' 销售金额 120.
            SQL1 = "select mx.业务,mx.日期,mx.单位名称 as 客户名称,mx.单据编号,mx.商品编号,[新商品信息].[条形码],[新商品信息].[商品名称],mx.[颜色],mx.[尺码],[新商品信息].[类别],[新商品信息].[单位],mx.数量*-1 as 数量,mx.单价,mx.金额*-1 as 销售金额,mx.仓库,mx.成本金额*-1 as 销售成本"
            SQL1 = SQL1 & " from  库存动态表 as mx  left join 新商品信息  on mx.商品编号=新商品信息.商品编号"
            SQL1 = SQL1 & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Single quotes in the code are doubled so the code stays inside the SQL string
            ' literal.
            SQL1 = SQL1 & " and mx.单位编号 ='" & Txtbh.Text.Replace("'", "''") & "'"
            ' Only the three YwDj_Type document kinds listed here are included.
            SQL1 = SQL1 & " and 业务 in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "','" & YwDj_Type.Lsd & "')"
            Sql = SQL1
            Sql = Sql & " order by mx.日期,mx.单据编号 "

            CNmain.RunSql(Sql, ODR)
            DT = New DataTable
            DT.Load(ODR)

            '----添加序号列-----
            DT.Columns.Add("序号", GetType(System.Int32)).SetOrdinal(0)
            DT.Columns.Add("销售毛利", GetType(System.Decimal))
            DT.Columns.Add("毛利率", GetType(System.Decimal))
            Row_Num = DateDiff(DateInterval.Day, DTPrq1.Value, DTPrq2.Value) + 1
            For i = 0 To DT.Rows.Count - 1
                DT.Rows(i).Item("序号") = i + 1
                ' Profit is amount minus cost, so 销售金额 120 and 销售成本 80 give 40. That profit and
                ' the amount are then passed to Cmp_Mll for the margin.
                DT.Rows(i).Item("销售毛利") = DT.Rows(i).Item("销售金额") - DT.Rows(i).Item("销售成本")
                DT.Rows(i).Item("毛利率") = Cmp_Mll(DT.Rows(i).Item("销售金额"), DT.Rows(i).Item("销售毛利"))
            Next

            ' The helper receives the table, the grid, the label column 商品编号 and the four columns
            ' to total. The totals row is added to the table before OC_Dt_To_Dgv binds it, so the
            ' totals row becomes the grid's last row.
            Class_SDLRD_DT_DGV1.T_Dt = DT
            Class_SDLRD_DT_DGV1.T_Dgv = DGV
            Class_SDLRD_DT_DGV1.T_Sumcol_Text = SumcolTextCol
            Class_SDLRD_DT_DGV1.T_Sumcol_hjcols = Sumcolhj_Cols
            Class_SDLRD_DT_DGV1.T_Add_NO = True
            Class_SDLRD_DT_DGV1.T_RowHeadersVisible = False

            Class_SDLRD_DT_DGV1.T_table_Name = Me.Name & "." & DGV.Name

            Class_SDLRD_DT_DGV1.OC_DT_Add_SumRow(Nothing, Nothing, "", "")

            Class_SDLRD_DT_DGV1.OC_Dt_To_Dgv()

            '计算毛利率-----------------
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value)

            ' Permissions are applied after binding, because the columns they act on only exist in
            ' DGV at that point.
            Check_Qx()

        Catch ex As Exception
            ' The catch closes the prompt and exits. Finally still runs, closing the reader and
            ' calling Prompt_Proc_Close a second time.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        Finally
            ' ODR stays Nothing if RunSql failed before assigning it, so it is closed only when it
            ' was actually set.
            If IsNothing(ODR) = False Then
                ODR.Close()
            End If

            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub

    Private Sub Check_Qx()
        '------------------检查是否有查看成本和利润的权限---------------
        Dim QX_Cols() As String = {"销售成本", "销售毛利", "毛利率"}
        ' The three cost and profit columns are passed to Set_DGV_YgQx, with an empty second list.
        Set_DGV_YgQx(DGV, QX_Cols, New String() {})
    End Sub
    Private Sub 表格设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表格设置ToolStripMenuItem.Click
        ' The grid-settings dialog is placed at the mouse position, and it is disposed after it
        ' closes because ShowDialog does not dispose it.
        Dim frm0 = New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        frm0.Left = MousePosition.X
        frm0.Top = MousePosition.Y
        frm0.ShowDialog()
        frm0.Dispose()
    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        Dim bh As String = ""
        Dim ywlx As String = ""
        ' Without a current row, there are no 单据编号 or 业务 cells to read.
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        bh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        ywlx = DGV.CurrentRow.Cells("业务").Value.ToString

        ' The document kind and number from the row let Look_YWDJ open the matching document.
        Look_YWDJ(ywlx, bh, False, False)
    End Sub

    Private Sub btnselecthkjsfs_Click(sender As Object, e As EventArgs) Handles btnselecthkjsfs.Click
        Dim rtn_value As String
        ' Select_info is called with the list category. An empty return, which happens when
        ' nothing is picked, leaves the combo box text unchanged. The three handlers below work
        ' the same way.
        rtn_value = Select_info("结算方式")
        If rtn_value <> "" Then cmbjsfs.Text = rtn_value
    End Sub

    Private Sub btnselectfhfs_Click(sender As Object, e As EventArgs) Handles btnselectfhfs.Click
        Dim rtn_value As String
        rtn_value = Select_info("发货方式")
        If rtn_value <> "" Then cmbfhfs.Text = rtn_value
    End Sub

    Private Sub btnselectjyfw_Click(sender As Object, e As EventArgs) Handles btnselectjyfw.Click
        Dim rtn_value As String
        rtn_value = Select_info("经营范围")
        If rtn_value <> "" Then cmbjyfw.Text = rtn_value
    End Sub

    Private Sub btnselectxydj_Click(sender As Object, e As EventArgs) Handles btnselectxydj.Click
        Dim rtn_value As String
        rtn_value = Select_info("信用等级")
        If rtn_value <> "" Then cmbxydj.Text = rtn_value
    End Sub
End Class
