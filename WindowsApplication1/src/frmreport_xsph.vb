' Builds a ranked sales summary from the stock movement table (库存动态表). The user picks a date
' range, retail and/or wholesale business, an optional warehouse and store, and one grouping:
' category, origin, brand, other attribute, color, size, product code or customer name. Find_sp2
' turns these choices into a TOP-N grouped query, loads the result into Dt, adds row number, gross
' profit and margin rate, and hands the table to CLass_Dgv to append a totals row and bind it to
' DGV. Changing the grouping reruns the query, and a double-click or the detail button opens the
' sales detail report with filters taken from the current row. Option Compare Text makes this
' form's string comparisons case-insensitive.
Option Compare Text
Imports System.Data.OleDb

Public Class frmreport_xsph
    ''' <summary>
    ''' Kept at form level so the column-header click handler can reuse the table and grid settings
    ''' that Find_sp2 last gave it.
    ''' </summary>
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Each query replaces this with a new table.
    ''' </summary>
    Dim Dt As New DataTable
    Sub New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()

        '    Add any initialization after the InitializeComponent() call.
        SetIcon(Me)


        '添加员工查询权限限制
        If Not OC_Check_Ygqx("报表_商品销售汇总表\明细表", True, "") Then
            Me.Close() : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Defaults the range to the current month and fills the warehouse and store pickers; no query
    ''' runs on load.
    ''' </summary>
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Fill_Ck(cmbck, "", True, True, True)
        Fill_StoreName(cmbStoreName, True, True, True)
    End Sub


    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' The preview gets the grid, a layout key built from the form and grid names, a title, and
        ' the date range as header text.
        Dim F As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "销售排行", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.ShowDialog()
        F.Dispose()

    End Sub

    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Find_sp2()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole report from the current control values, so every filter or grouping
    ''' change must come through here.
    ''' </summary>
    Sub Find_sp2()
        '有时商品编号换过，根据库存动态表查找
        If Not chkls.Checked And Not chkpf.Checked Then
            MessageBox.Show("至少需要选择一种业务!")
            Exit Sub
        End If
        ' The chosen name is used as the SELECT and GROUP BY column and as the label column of the
        ' totals row.
        Dim classname As String = ""
        If optlb.Checked Then classname = "类别"
        If optcd.Checked Then classname = "产地"
        If optpp.Checked Then classname = "品牌"
        If optqtsx.Checked Then classname = "其它属性"
        If optys.Checked Then classname = "颜色"
        If optcm.Checked Then classname = "尺码"
        If optsp.Checked Then classname = "商品编号"
        If optkh.Checked Then classname = "单位名称"
        DGV.DataSource = Nothing
        Dim SumColText As String = classname
        Dim hjcols() As String = {"销售数量", "销售金额", "销售成本", "销售毛利"}
        Dim rd As OleDbDataReader = Nothing
        Dim sql As String = ""
        '#############################################################################################################
        Me.Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            Dim ExtraCmd As String = ""
            ' Color, size, product code and customer name are read from the movement table itself;
            ' category, origin, brand and other attribute come from the product table, joined on
            ' product code.
            Select Case classname
                Case "商品编号", "单位名称", "颜色", "尺码"
                    ' Each sum is negated, so movement rows stored as negative report as positive
                    ' sales; TOP takes the Nudnum value, e.g. 20 keeps the 20 best-selling groups
                    ' once the ORDER BY below applies.
                    sql = "select top " & Nudnum.Value.ToString & " " & classname & ",sum(dtb.数量*-1) as 销售数量," & _
                    "sum(dtb.金额*-1) as 销售金额,sum(成本金额*-1) as 销售成本 "
                    sql &= " from  库存动态表 as dtb  "
                Case Else
                    sql = "select top " & Nudnum.Value.ToString & " sp." & classname & ",sum(dtb.数量*-1) as 销售数量," & _
                "sum(dtb.金额*-1) as 销售金额,sum(成本金额*-1) as 销售成本 "

                    sql &= " from  库存动态表 as dtb left join 新商品信息 as sp on dtb.商品编号=sp.商品编号 "

            End Select
            sql &= " where dtb.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & _
             "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' With both boxes ticked, the two wholesale document types and the retail type are all
            ' kept; the guard at the top ensures at least one box is ticked.
            If chkls.Checked And chkpf.Checked Then
                sql &= " and dtb.业务  in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "','" & YwDj_Type.Lsd & "')"
            ElseIf chkls.Checked Then
                sql &= " and dtb.业务  in ('" & YwDj_Type.Lsd & "')"
            ElseIf chkpf.Checked Then
                sql &= " and dtb.业务  in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
            End If
            ' Any warehouse other than the "all warehouses" entry narrows the rows; single quotes
            ' are doubled so the name stays one SQL literal.
            If cmbck.Text <> "所有仓库" Then
                sql &= " and dtb.仓库='" & cmbck.Text.Replace("'", "''") & "'"
            End If
            If (cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店") Then
                sql &= " and  dtb.门店名称 ='" & cmbStoreName.Text.Replace("'", "''") & "'"
            End If

            ' Column 2 is 销售数量, so the ranking, and with it the TOP cut, is by quantity sold.
            sql &= " group by  " & classname & " order by 2 desc"
            Select Case classname
                Case "商品编号"
                    ' For product code, the ranked inner query is wrapped so barcode, name,
                    ' category and unit can be joined in; the outer ORDER BY restores the ranking
                    ' after the join.
                    sql = "select sp.商品编号,sp.条形码, sp.商品名称,sp.类别,sp.单位,mx.销售数量,mx.销售金额,mx.销售成本 " & _
                    " from (" & sql & ") as mx left join 新商品信息 as sp on mx.商品编号=sp.商品编号" & _
                    " order by mx.销售数量 desc"
            End Select
            If Not IsNothing(rd) Then
                rd.Close()
            End If
            CNmain.RunSql(sql, rd)
            '载入查询结果
            Dt = New DataTable
            Dt.Load(rd)
            ' The row number is moved to the first column. Profit and rate are worked out here,
            ' not in SQL: amount 100 and cost 70 give profit 30, and the rate comes from Cmp_Mll
            ' on amount and profit.
            Dt.Columns.Add("序号", GetType(Integer)).SetOrdinal(0)
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            Dt.Columns.Add("毛利率", GetType(Decimal))
            Dim i As Integer = 0
            For Each rw As DataRow In Dt.Rows
                i += 1
                rw("序号") = i
                rw("销售毛利") = rw("销售金额") - rw("销售成本")
                rw("毛利率") = Cmp_Mll(rw("销售金额"), rw("销售毛利"))
            Next
            ' Only the first row whose customer name is null or empty is relabeled 零售; the loop
            ' stops there.
            If classname = "单位名称" Then
                For Each rw As DataRow In Dt.Rows
                    If IsDBNull(rw("单位名称")) OrElse rw("单位名称") = "" Then
                        rw("单位名称") = "零售"
                        Exit For
                    End If
                Next
            End If
            ' The totals row is added to Dt before binding, so the grid's last row is that totals
            ' row.
            With CLass_Dgv
                .T_Dt = Dt
                .T_Dgv = DGV
                .T_Sumcol_Text = SumColText
                .T_Sumcol_hjcols = hjcols
                .T_Add_NO = True
                .T_RowHeadersVisible = False
                .T_table_Name = Me.Name & "." & DGV.Name
                .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                .OC_Dt_To_Dgv()
            End With
            ' The margin rate is not among the summed columns, so the totals row's rate is
            ' recomputed from its own amount and profit totals.
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value)
            Check_Qx()
        Catch ex As Exception
            ' The wait prompt is closed before the message box so it does not stay on screen over
            ' the error; Finally closes it again on every path.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed whether loading succeeded or failed.
            If Not IsNothing(rd) Then rd.Close()
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    Private Sub Check_Qx()
        ' Profit and margin rate are listed along with cost because cost can be worked out from
        ' amount minus profit.
        Set_DGV_YgQx(DGV, New String() {"销售成本", "销售毛利", "毛利率"}, New String() {})
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    Private Sub lookmx()
        ' Opens the detail report without blocking, copies the date range, warehouse and store,
        ' then sets only the filter that matches the active grouping.
        Dim F As New frmreport_spxsmxb
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Show()
        F.Find_SP_Window_FLag_SetAndRet = True
        F.UC_find_windows_sp1.Disp_State_Flag = True
        F.DTPrq1.Value = DTPrq1.Value
        F.DTPrq2.Value = DTPrq2.Value
        F.cmbck.Text = cmbck.Text
        F.cmbStoreName.Text = cmbStoreName.Text
        Dim pp As String = ""
        If optcd.Checked Then
            ' With no current row, or with the totals row (the last row) selected, the filter is
            ' left blank instead of taking the totals label.
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("产地").Value.ToString
            End If
            F.UC_find_windows_sp1.cmbcd.Text = pp
        End If
        If optpp.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("品牌").Value.ToString
            End If
            F.UC_find_windows_sp1.cmbpp.Text = pp
        End If
        If optlb.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("类别").Value.ToString
            End If
            F.UC_find_windows_sp1.CmbLb.Text = pp
            ' For category, color, size, customer and product code the flag is turned back off
            ' after the filter is set; for origin, brand and other attribute it stays on.
            F.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        If optqtsx.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("其它属性").Value.ToString
            End If
            F.UC_find_windows_sp1.cmbqtsx.Text = pp
        End If
        If optys.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("颜色").Value.ToString
            End If
            F.UC_find_windows_sp1.Cmbys.Text = pp
            F.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        If optcm.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("尺码").Value.ToString
            End If
            F.UC_find_windows_sp1.cmbcm.Text = pp
            F.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        If optkh.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("单位名称").Value.ToString
            End If
            F.Uc_kh1.SetMc(pp)
            F.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        If optsp.Checked Then
            Dim RowSsely_Ck As Boolean = (IsNothing(DGV.CurrentRow) OrElse (DGV.CurrentRow.Index = DGV.Rows.Count - 1))
            If RowSsely_Ck Then
                pp = ""
            Else
                pp = DGV.CurrentRow.Cells("商品编号").Value.ToString
            End If
            F.UC_find_windows_sp1.Txtspbh.Text = pp
            F.UC_find_windows_sp1.Disp_State_Flag = False
        End If
        ' The detail query runs only after every filter above has been set.
        F.Find_sp()
    End Sub
  
    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlookmx.Click
        lookmx()
    End Sub

    ''' <summary>
    ''' The filter value comes from the current row, not from e.RowIndex.
    ''' </summary>
    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        lookmx()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' The header click is passed to the same CLass_Dgv instance that bound the grid.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub optlb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optlb.CheckedChanged, optpp.CheckedChanged, optcd.CheckedChanged, optqtsx.CheckedChanged, optys.CheckedChanged, optcm.CheckedChanged, optkh.CheckedChanged, optsp.CheckedChanged
        ' While the form is still hidden, option changes do not start a query.
        If Not Me.Visible Then Exit Sub
        ' CheckedChanged fires for the option being cleared as well as the one being set; acting
        ' only on the set one runs the query once per switch.
        If CType(sender, RadioButton).Checked = False Then Exit Sub
        Find_sp2()
    End Sub


End Class
