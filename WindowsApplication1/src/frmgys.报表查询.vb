' Backs a supplier form with report, purchase-document, print and lookup actions, all keyed on the
' supplier code in Txtbh. Report menu items open a report form, pass it that code and run its
' query. Purchase menu items hand the code to window-creating routines. Find_sp queries stock
' movement rows for the supplier within the chosen date range, and Class_SQLRD_DT_DGV fills the
' DGV grid from them with row numbers and a sum row. Option Compare Text makes this file's string
' comparisons, such as the empty-code checks, use text comparison.
Option Compare Text

Partial Public Class frmgys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty supplier code stops before any report form is created. Otherwise the report form is
    ''' shown, flagged, given the code and then queried, so its query runs with the supplier already
    ''' set.
    ''' </summary>
    Private Sub MnuReport_SPDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReport_SPDT.Click
        If Txtbh.Text = "" Then
            MessageBox.Show("供应商编号为空，请先录入！")
            Exit Sub
        End If
        Dim frmrpt = New frmreport_spzhywbb
        If frmrpt Is Nothing OrElse frmrpt.IsDisposed Then
            Exit Sub
        End If
        frmrpt.Show()
        frmrpt.Find_SP_Window_FLag_SetAndRet = True '返回窗口标记
        frmrpt.Uc_Gys1.SetBh(Txtbh.Text) '设置供应商编号

        frmrpt.Find_sp() '查询报表
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the handler above, against the frmreport_spxshzb report form.
    ''' </summary>
    Private Sub MnuReport_Sale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReport_Sale.Click
        If Txtbh.Text = "" Then
            MessageBox.Show("供应商编号为空，请先录入！")
            Exit Sub
        End If
        Dim frmrpt = New frmreport_spxshzb
        If frmrpt Is Nothing OrElse frmrpt.IsDisposed Then
            Exit Sub
        End If
        frmrpt.Show()
        frmrpt.Find_SP_Window_FLag_SetAndRet = True '返回窗口标记
        frmrpt.Uc_Gys1.SetBh(Txtbh.Text) '设置供应商编号

        frmrpt.Find_sp() '查询报表
    End Sub

    ''' <summary>
    ''' Unlike the two other report handlers, this one sets no return-window flag and runs
    ''' Find_sp_mx instead of Find_sp.
    ''' </summary>
    Private Sub MnuReport_ghspqd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuReport_ghspqd.Click
        If Txtbh.Text = "" Then
            MessageBox.Show("供应商编号为空，请先录入！")
            Exit Sub
        End If
        Dim frmrpt = New frmreport_gyssp
        If frmrpt Is Nothing OrElse frmrpt.IsDisposed Then
            Exit Sub
        End If
        frmrpt.Show()
        frmrpt.Uc_Gys1.SetBh(Txtbh.Text) '设置供应商编号


        frmrpt.Find_sp_mx()
    End Sub

    Private Sub BtnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReport.Click
        ' Pops the report menu at the cursor's screen position; the purchase menu button below
        ' works the same way.
        MnuReport.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' The purchase menu handlers pass Txtbh.Text as it stands. They have no empty-code check,
    ''' unlike the report handlers.
    ''' </summary>
    Private Sub 采购进货ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采购进货ToolStripMenuItem.Click
        Creat_New_Windows_Cg_jh(Txtbh.Text) '创建采购进货单 状态为 修改

    End Sub

    Private Sub 采购退货ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退货ToolStripMenuItem.Click
        Creat_New_Windows_Cg_th(Txtbh.Text) '创建采购退货单 状态为 修改

    End Sub

    Private Sub 采购预付ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 预付ToolStripMenuItem.Click
        Creat_New_Windows_Cgyf(Txtbh.Text) '创建采购预付 状态为 修改

    End Sub

    Private Sub 采购付款ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 付款结算ToolStripMenuItem.Click
        Creat_New_Windows_Cgfk(Txtbh.Text) '创建采购付款 状态为 修改

    End Sub

    Private Sub 差价调整ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 差价调整ToolStripMenuItem.Click
        Creat_New_Windows_Cg_tk(Txtbh.Text) '创建采购差价调整单 状态为 修改

    End Sub



    Private Sub BtnCg_Js_Click(sender As Object, e As EventArgs) Handles BtnCg_Js.Click
        MnuCg.Show(MousePosition.X, MousePosition.Y)
    End Sub




    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim Frm As frmprndgv
        ' The grid key Me.Name & "." & DGV.Name matches the T_table_Name that Find_sp gives the
        ' grid. The print dialog is disposed once it closes.
        Frm = New frmprndgv(DGV, Me.Name & "." & DGV.Name, "商品采购明细表", "")
        If Frm Is Nothing OrElse Frm.IsDisposed Then

        Else
            Frm.ShowDialog()
            Frm.Dispose()
        End If
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp()

    End Sub

    ''' <summary>
    ''' The WHERE clause keeps rows whose date lies between the two pickers, formatted with
    ''' OC_format_DateTime. It also requires the supplier code to match and the business type to be
    ''' one of two YwDj_Type values. Quotes in the code are doubled, so O'Neil becomes 'O''Neil'.
    ''' Rows are sorted by date, then by document number.
    ''' </summary>
    Sub Find_sp()

        If Txtbh.Text = "" Then
            MessageBox.Show("请先选择一个供应商！")
            Exit Sub
        End If
        ' Clearing the binding first means a failed query leaves the grid without the previous
        ' supplier's rows.
        DGV.DataSource = Nothing
        ' These column names are handed to Class_SQLRD_DT_DGV for the sum row that
        ' OC_DT_Add_SumRow appends: a label column plus the quantity and amount columns to total.
        Dim Sumcol_Text As String = "商品编号"
        Dim Sumcol_hjcols() As String = {"数量", "金额"}
        Dim reader As OleDb.OleDbDataReader = Nothing '声明一个SqlDataReader
        '=================创建Dt===============
        Dim Dt As DataTable '需在循环外创建
        Dt = New DataTable
        '=================创建Dt_Dgv类=========
        Dim Dt_dgv As Class_SQLRD_DT_DGV '在循环外创建
        Dt_dgv = New Class_SQLRD_DT_DGV
        Dim sql As String = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            sql = "select mx.日期,mx.单位名称 as 供应商名称,mx.单据编号,mx.业务 as 业务类型,mx.商品编号,[新商品信息].[条形码],[新商品信息].[商品名称],mx.[颜色],mx.[尺码],[新商品信息].[类别],[新商品信息].[单位],mx.数量,mx.单价,mx.金额,mx.仓库,mx.门店名称"
            sql = sql & " from  库存动态表 as mx  left join 新商品信息  on mx.商品编号=新商品信息.商品编号"
            sql = sql & " where [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            sql = sql & " and mx.单位编号 ='" & Txtbh.Text.Replace("'", "''") & "'"
            sql = sql & " and mx.业务 in ('" & YwDj_Type.Jh_zsd & "','" & YwDj_Type.Jh_cjtzd & "')"
            sql = sql & " order by mx.日期,mx.单据编号 "
            CNmain.RunSql(sql.ToString, reader)
            '=================创建Dt===============
            Dt = New DataTable
            Dt_dgv.T_Dt = Dt
            Dt_dgv.T_SQLreader = reader '查询结果
            Dt_dgv.T_Dgv = DGV

            Dt_dgv.T_Sumcol_Text = Sumcol_Text
            Dt_dgv.T_Sumcol_hjcols = Sumcol_hjcols

            Dt_dgv.T_Add_NO = True
            Dt_dgv.T_RowHeadersVisible = False
            Dt_dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' The order matters: the reader fills the table, the sum row is appended to the filled
            ' rows, and only then is the table bound to the grid.
            Dt_dgv.OC_SQLreader_fill_DT()
            Dt_dgv.OC_DT_Add_SumRow()
            Dt_dgv.OC_Dt_To_Dgv()
        Catch ex As Exception
            ' The progress prompt is closed before the error box appears; Finally closes it again.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader stays Nothing if RunSql failed before assigning it. Otherwise it is
            ' closed here on both the success path and the error path.
            If Not IsNothing(reader) Then
                reader.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try

    End Sub

    Private Sub 表格设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 表格设置ToolStripMenuItem.Click
        Dim Frm As frmDgvMenu
        ' Opens the grid settings dialog at the cursor and disposes of it after it closes.
        Frm = New frmDgvMenu(Me, DGV, "")
        With Frm
            .Left = MousePosition.X
            .Top = MousePosition.Y
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnselecthkjsfs_Click(sender As Object, e As EventArgs) Handles btnselecthkjsfs.Click
        Dim Ret_Select As String = WindowsApplication1.MyProg.Mdl_公共子程序.Select_info("结算方式")
        ' An empty selection leaves the combo text unchanged. The other three lookup buttons below
        ' work the same way, each with its own category.
        If Ret_Select = "" Then
            Exit Sub
        End If
        cmbjsfs.Text = Ret_Select
    End Sub

    Private Sub btnselectfhfs_Click(sender As Object, e As EventArgs) Handles btnselectfhfs.Click
        Dim Ret_Select As String = WindowsApplication1.MyProg.Mdl_公共子程序.Select_info("发货方式")
        If Ret_Select = "" Then
            Exit Sub
        End If
        cmbfhfs.Text = Ret_Select
    End Sub

    Private Sub btnselectjyfw_Click(sender As Object, e As EventArgs) Handles btnselectjyfw.Click
        Dim Ret_Select As String = WindowsApplication1.MyProg.Mdl_公共子程序.Select_info("经营范围")
        If Ret_Select = "" Then
            Exit Sub
        End If
        cmbjyfw.Text = Ret_Select
    End Sub

    Private Sub btnselectxydj_Click(sender As Object, e As EventArgs) Handles btnselectxydj.Click
        Dim Ret_Select As String = WindowsApplication1.MyProg.Mdl_公共子程序.Select_info("信用等级")
        If Ret_Select = "" Then
            Exit Sub
        End If
        cmbxydj.Text = Ret_Select
    End Sub
End Class
