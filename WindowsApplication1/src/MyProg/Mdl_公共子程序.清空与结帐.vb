' Holds shared helper routines for data-wide maintenance and screen setup. Clearing all data and
' moving bills back from an .mdb file both require the "系统设置" dialog to return OK before anything
' changes. Cls_ALL_data ends the process after it finishes. Get_Up_Jz_Date and Get_Jz_Date read
' closing dates from "结帐表_日期", and Check_JZ_Date uses them to refuse work dated on or before the
' last close. The remaining routines fill search-panel combos, chart grid columns, collect grid
' values into arrays, log bill history, hide columns the current employee may not see, and read
' command-line switches.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.MyDb.Mdl_数据库相关
Imports WindowsApplication1.MyV.Mdl_全局变量
Imports WindowsApplication1.MyRunTimes.Mdl_加密
Imports WindowsApplication1.MyKc.Mdl_相关函数_库存
Imports WindowsApplication1.MyLicense
Imports WindowsApplication1.MyYgxx

Imports WindowsApplication1.OffLineSale.Mdl_断网销售

Namespace MyProg
    Partial Module Mdl_公共子程序

#Region "清空所有数据"

        ''' <summary>
        ''' Returns False if either the dialog or the confirmation is declined, or if the table list
        ''' cannot be read. On success it never returns normally, because the process is ended once
        ''' the connections are closed.
        ''' </summary>
        Public Function Cls_ALL_data() As Boolean
            Dim frmenter As New frmenter("系统设置")
            If frmenter.ShowDialog <> DialogResult.OK Then Return False
            If MessageBox.Show("您确认要清空所有数据吗？" + vbCrLf + "注:清空后，数据将不可恢复，建议先做好备份再操作", "提示", MessageBoxButtons.YesNo) = DialogResult.No Then Return False
            Try
                Dim TableNameArr() As String = Nothing
                ' The table list comes from the main connection. Each name is then handled by the
                ' Select Case below: it is left alone, partly deleted, reset, or fully emptied.
                If CNmain.DB_Ret_ALL_TableName(TableNameArr) = False Then Return False
                Mdl_prompt.Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                For ii As Integer = 0 To TableNameArr.GetUpperBound(0)
                    ' Names containing "~" are skipped and left untouched.
                    If TableNameArr(ii).IndexOf("~") >= 0 Then Continue For
                    Select Case TableNameArr(ii)
                        ' These three cases, and the next two, have empty bodies, so their tables
                        ' keep all rows.
                        Case "员工信息", "员工用户组", "仓库信息"  '员工信息,员工用户组 系统保留数据
                        Case "新系统设置", "门店信息", "默认机器信息" '系统保留数据
                        Case "颜色尺码表"
                        Case "类别"
                            ' Only the rows of 类别 whose 项目 is one of the five listed values are
                            ' removed. Other category rows survive.
                            CNmain.RunSql("delete * from " & TableNameArr(ii) & " where 项目 in ('商品','客户','供应商','收入','费用')")
                        Case "当日流水号"
                            ' Counter tables are reset to 1 rather than deleted, so later
                            ' numbering starts again from 1.
                            CNmain.RunSql("update " & TableNameArr(ii) & " set 进货当日流水号=1,批发当日流水号=1")
                        Case "单据编号定义"
                            CNmain.RunSql("update " & TableNameArr(ii) & " set 当前流水号=1")
                        Case "会员类别"
                            CNmain.RunSql("update " & TableNameArr(ii) & " set 折扣=1")
                        Case "结算方式"
                            CNmain.RunSql("update " & TableNameArr(ii) & " set 金额=0")
                        Case Else
                            ' Every table not named above is emptied completely. Statements run
                            ' one by one with no transaction, so an exception partway leaves the
                            ' tables already processed changed.
                            CNmain.RunSql("delete * from " & TableNameArr(ii))
                    End Select
                    Console.WriteLine(TableNameArr(ii))
                Next
                ' The flag is set before Write_sysinfo is called, so that call sees the value 1.
                LOA_Int_qcjz_flag = 1
                Write_sysinfo()
                Sysrec_Add(Now, OC_Curr_Gh, "清空所有数据")
                Mdl_prompt.Prompt_Proc_Close()
                MessageBox.Show("操作成功，软件将自动退出，请重新进入软件！")
                ' Both connections are closed before the End statement that follows, which stops
                ' the whole application.
                Close_Window_Prompt_Flag = False
                CNmain.Close()
                CNsys.Close()
                End
                Return True
            Catch ex As Exception
                Mdl_prompt.Prompt_Proc_Close()
                MessageBox.Show("操作失败！" + vbCrLf + ex.Message)
                Return False
            End Try
        End Function

#End Region

#Region "移回dbs单据"
        ''' <summary>
        ''' Cancelling the file picker returns True, which is distinct from the False returned for a
        ''' declined dialog or a failed copy.
        ''' </summary>
        Public Function 移回单据() As Boolean
            Dim frmenter As New frmenter("系统设置")
            If frmenter.ShowDialog <> DialogResult.OK Then Return False

            Dim frm As New FrmFrom_Select_file("")
            frm.Find_File_Type = "Mdb文件|*.mdb"
            frm.LBmain.Text = "选择要移回的Mdb文件"
            frm.Text = frm.LBmain.Text
            If frm.ShowDialog <> DialogResult.OK Then Return True

            Dim MdbFn As String = frm.TxtPath_Filename.Text
            Try
                Mdl_prompt.Prompt_Proc_Disp("软件正在处理，请稍等。。。")
                ' All copies share one transaction on CNmain. Either every listed table is brought
                ' in and committed, or the transaction is rolled back.
                CNmain.BeginTransaction()

                ' Each Table_Copy_From_MdbFN call that returns False jumps to errhand, which rolls
                ' back without a message. An exception instead goes to the Catch, which rolls back
                ' and shows the error text.
                If Table_Copy_From_MdbFN(MdbFn, "零售总表", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "零售明细表", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "出入金记录", False) = False Then GoTo errhand

                If Table_Copy_From_MdbFN(MdbFn, "其它收入", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "费用支出", False) = False Then GoTo errhand

                If Table_Copy_From_MdbFN(MdbFn, "盘点单", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "转仓单", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "报损单", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "报溢单", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "调拨单", False) = False Then GoTo errhand

                If Table_Copy_From_MdbFN(MdbFn, "批发总表", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "批发明细表", False) = False Then GoTo errhand

                If Table_Copy_From_MdbFN(MdbFn, "进货总表", False) = False Then GoTo errhand
                If Table_Copy_From_MdbFN(MdbFn, "进货明细表", False) = False Then GoTo errhand

                ' Commit and the Sysrec_Add log entry happen only after all fourteen table copies
                ' have succeeded.
                CNmain.Commit()
                Sysrec_Add(Now, OC_Curr_Gh, "移回单据，文件名:" + MdbFn)
                Prompt_Proc_Close()
                MsgBox("移回单据成功！")
                Return True
            Catch ex As Exception
                CNmain.Rollback()
                Prompt_Proc_Close()
                MsgBox("移回单据出错！" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Return False
            End Try
' Reached only through GoTo from a failed copy. The successful path and the Catch both return
' before this label.
errhand:
            CNmain.Rollback()
            Prompt_Proc_Close()
            Return False
        End Function
#End Region

#Region "获取mdb文件的所有表名，及所有views"
        ''' <summary>
        ''' Fills TableName with the names returned by the schema query and returns True. On any
        ''' error it shows a message and returns False; the connection is closed in Finally either
        ''' way.
        ''' </summary>
        Private Function Get_MdbFN_ALL_TableName(MdbFn As String, ByRef TableName() As String) As Boolean
            Dim cn As New OleDbConnection
            Dim dt_tables As DataTable

            Try
                Dim ConStr As String = ""
                ConStr = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0}", MdbFn)
                ' The password comes from Mdb_Pass, with a semicolon appended to end that part of
                ' the connection string.
                ConStr += String.Format(";User ID=admin;Jet OLEDB:Database Password={0}", Mdb_Pass + ";")
                cn = New OleDbConnection(ConStr)
                cn.Open()
                ' The fourth restriction is TABLE_TYPE, so only entries of type "table" are
                ' listed.
                dt_tables = cn.GetSchema("tables", {Nothing, Nothing, Nothing, "table"})
                ' If there are no rows this becomes ReDim TableName(-1), which gives an empty
                ' array and skips the loop.
                ReDim TableName(dt_tables.Rows.Count - 1)
                For i As Integer = 0 To dt_tables.Rows.Count - 1
                    TableName(i) = dt_tables.Rows(i)("table_name").ToString

                Next
                Return True
            Catch ex As Exception
                MessageBox.Show("获取mdb文件的所有表名失败！" + vbCrLf + ex.Message)
                Return False
            Finally
                If cn.State = ConnectionState.Open Then cn.Close()
            End Try
        End Function
#End Region

#Region "安装Microsoft.Jet.OLEDB组件"
        ''' <summary>
        ''' Shows FrmDown_Excel modally and does nothing else.
        ''' </summary>
        Public Sub Install_AccessDatabaseEngine()
            Dim frm As New FrmDown_Excel
            frm.ShowDialog()
        End Sub
#End Region

#Region "比较业务登记日期是否超过已结帐日期"
        ''' <summary>
        ''' Returns True when no closing date exists (Date.MinValue) or when Ywdj_Date is later than
        ''' the last close. A date equal to or earlier than the last close shows a message and
        ''' returns False.
        ''' </summary>
        Public Function Check_JZ_Date(Ywdj_Date As Date) As Boolean
            Dim Dt As DateTime = Get_Up_Jz_Date()
            If Dt = Date.MinValue Then Return True
            If Ywdj_Date <= Dt Then
                MessageBox.Show("当前时间已经结帐，不可以再操作！")
                Return False
            End If
            Return True
        End Function
#End Region

#Region "获取最后一次结帐日期"
        ''' <summary>
        ''' Reads the newest 结帐日期. Returns Date.MinValue when the table is empty or the query fails;
        ''' Check_JZ_Date relies on that value.
        ''' </summary>
        Public Function Get_Up_Jz_Date() As Date
            Dim Dr As OleDbDataReader = Nothing
            Dim Sql As String = _
                         "select top 1 " & "结帐日期 " & " from 结帐表_日期 order by 结帐日期 desc"
            Try
                CNmain.RunSql(Sql, Dr)
                If Not Dr.HasRows Then Return Date.MinValue
                Dr.Read()
                Dim Jzsj As Date = Dr("结帐日期")
                Return Jzsj
            Catch ex As Exception
                Return Date.MinValue
            Finally
                If Not IsNothing(Dr) Then Dr.Close()
            End Try
        End Function
#End Region

#Region "获取上次结帐时间"
        ''' <summary>
        ''' Finds the close that applies to Rq. Failures and the no-close case give OC_Min_Date, not
        ''' Date.MinValue.
        ''' </summary>
        Public Function Get_Jz_Date(Rq As Date) As Date
            Dim Dr As OleDbDataReader = Nothing
            Dim Sql As String
            Get_Jz_Date = OC_Min_Date
            Try
                If Not IsNothing(Dr) Then Dr.Close()
                ' First tries an exact match one second before Rq. For example, when Rq is
                ' midnight, a close stamped 23:59:59 on the previous day is returned directly.
                Sql = "select * from 结帐表_日期 where 结帐日期= ###" & Rq.AddSeconds(-1).ToString(OC_format_DateTime) & "###"
                CNmain.RunSql(Sql, Dr)
                If Dr.HasRows Then
                    Get_Jz_Date = Rq.AddSeconds(-1)
                Else
                    If Not IsNothing(Dr) Then Dr.Close()
                    ' Otherwise, the first row read in descending order is the latest close
                    ' strictly before Rq.
                    Sql = "select * from 结帐表_日期 where 结帐日期< ###" & Rq.ToString(OC_format_DateTime) & "### order by 结帐日期 desc"
                    CNmain.RunSql(Sql, Dr)
                    If Not Dr.HasRows Then
                        Get_Jz_Date = OC_Min_Date
                    Else
                        Dr.Read()
                        Get_Jz_Date = Dr("结帐日期")
                    End If
                End If
            Catch ex As Exception
                ' After this message the function returns whatever value was assigned before the
                ' error, which is initially OC_Min_Date.
                MessageBox.Show("获取上次结帐日期有误! ")
                Get_Jz_Date = Get_Jz_Date
            Finally
                If Not IsNothing(Dr) Then Dr.Close()
            End Try
        End Function
#End Region

#Region "计算毛利率"
        ''' <summary>
        ''' Returns margin divided by sales. For example, sales 200 and margin 50 give 0.25. With
        ''' zero sales it returns the sign of the margin (1, -1 or 0) instead of dividing.
        ''' </summary>
        Public Function Cmp_Mll(Xsje As Decimal, Xsml As Decimal) As Decimal
            If Xsje = 0 Then
                If Xsml = 0 Then
                    Return 0
                ElseIf Xsml > 0 Then
                    Return 1
                Else
                    Return -1
                End If

            Else
                Return Convert.ToDecimal(Xsml / Xsje)
            End If
        End Function
#End Region

#Region "填充临时窗体uc_find_windows_sp"
        ''' <summary>
        ''' Fills each filter combo of the product search panel through its own Fill_ routine.
        ''' </summary>
        Public Sub Fill_Uc_Find_windows_Sp(ByRef uc_find_windows_sp1 As UC_find_windows_sp)
            Fill_Pp(uc_find_windows_sp1.cmbpp)
            Fill_Cd(uc_find_windows_sp1.cmbcd)
            Fill_Hjh(uc_find_windows_sp1.cmbhjh)
            Fill_Splb(uc_find_windows_sp1.CmbLb)
            Fill_Qtsx(uc_find_windows_sp1.cmbqtsx)
            Fill_Ys(uc_find_windows_sp1.Cmbys)
            Fill_Cm(uc_find_windows_sp1.cmbcm)
        End Sub
#End Region

#Region "填充临时窗体uc_find_windows_kh"
        ''' <summary>
        ''' The store combo shows "所有门店" only when Check_CMB_samp_strval finds that entry in the
        ''' list. lbf1 is shown or hidden according to the caller's flag.
        ''' </summary>
        Public Sub Fill_Uc_Find_windows_Kh(ByRef uc_find_windows_kh1 As UC_find_windows_kh, lbf1_disp_Flag As Boolean)
            Fill_Khlb(uc_find_windows_kh1.CmbLb)
            Fill_StoreName(uc_find_windows_kh1.cmbstorename, True, True, True)
            If Check_CMB_samp_strval(uc_find_windows_kh1.cmbstorename, "所有门店") Then uc_find_windows_kh1.cmbstorename.Text = "所有门店"
            uc_find_windows_kh1.lbf1.Visible = lbf1_disp_Flag
        End Sub
#End Region

#Region "填充临时窗体uc_find_windows_gys"
        ''' <summary>
        ''' Same pattern as the customer panel, except lbf1 is shown by default.
        ''' </summary>
        Public Sub Fill_Uc_Find_windows_gys(ByRef UC_find_windows_gys1 As UC_find_windows_gys, Optional lbf1_disp_Flag As Boolean = True)
            Fill_Gyslb(UC_find_windows_gys1.CmbLb)
            Fill_StoreName(UC_find_windows_gys1.cmbstorename, True, True, True)
            If Check_CMB_samp_strval(UC_find_windows_gys1.cmbstorename, "所有门店") Then UC_find_windows_gys1.cmbstorename.Text = "所有门店"
            UC_find_windows_gys1.lbf1.Visible = lbf1_disp_Flag
        End Sub
#End Region

#Region "填充临时窗体uc_find_windows_hy"
        ''' <summary>
        ''' Fills only the member-category combo.
        ''' </summary>
        Public Sub Fill_Uc_Find_windows_hy(ByRef uc_find_windows_hy1 As UC_find_windows_hy)
            Fill_hylb(uc_find_windows_hy1.CmbhyLb)
        End Sub
#End Region

#Region "统计图表绘制函数"
        ''' <summary>
        ''' Stops with a message when the grid has no source or no rows.
        ''' </summary>
        Public Sub Chart_Disp(dgv As DataGridView, ChartTitle As String, Xcolname As String, Ycolname() As String, DgvTotalRow As Integer)
            If dgv.DataSource Is Nothing Or DgvTotalRow <= 0 Then
                MessageBox.Show("表格中没有内容，请先统计！")
                Exit Sub
            End If
            Dim Ycolname_Param As String = ""
            ' Ycol_arr starts with one empty slot. If none of Ycolname is visible, nothing is
            ' charted.
            Dim Ycol_arr(0) As String
            Dim ii As Integer = -1
            ' Only Y columns that are visible in the grid are offered. Columns hidden by
            ' permissions, for example through Set_DGV_YgQx, never reach the chart.
            For i As Integer = 0 To Ycolname.GetUpperBound(0)
                If dgv.Columns(Ycolname(i)).Visible Then
                    ii += 1
                    ReDim Preserve Ycol_arr(ii)
                    Ycol_arr(ii) = Ycolname(i)
                End If
            Next
            If ii < 0 Then
                MessageBox.Show("表格中没有可显示的数值列！")
                Exit Sub
            End If
            ' An upper bound of 1 or more means at least two candidate columns. For example, three
            ' visible columns give an upper bound of 2, so the user must pick one in
            ' frmselect_chart_colname.
            If Ycol_arr.GetUpperBound(0) >= 1 Then '大于1个须选择
                Dim frm As New frmselect_chart_colname(Ycol_arr)
                If frm.ShowDialog <> DialogResult.OK Then Exit Sub
                Ycolname_Param = frm.cmblb.Text
            Else
                Ycolname_Param = Ycol_arr(0)
            End If
            Dim DispDataRowNum As Integer = 0
            Dim num_str As String = ""
            ' Grids with more than 40 rows ask how many leading rows to chart. The default is all
            ' of them, and any non-numeric entry or out-of-range count cancels the chart.
            If DgvTotalRow > 40 Then
                num_str = InputBox("选择图表显示的表格行数（从第1行起,最大行数到:" & DgvTotalRow & "):", "选择行数", DgvTotalRow)
                If IsNumeric(num_str) = False Then Exit Sub
                If CDbl(num_str) < 1 Or CDbl(num_str) > DgvTotalRow Then
                    MessageBox.Show("您录入的行数超出了范围！")
                    Exit Sub
                End If
                DispDataRowNum = CInt(num_str)
            Else
                DispDataRowNum = DgvTotalRow
            End If
            If DispDataRowNum > DgvTotalRow Then
                MessageBox.Show("您录入的行数超出了范围！")
                Exit Sub
            End If

            Dim ChartForm As New frmchart
            ChartForm.Disp_Data(dgv, ChartTitle, Ycolname_Param, Xcolname, Ycolname_Param, DispDataRowNum)
            ChartForm.ShowDialog()
        End Sub
#End Region

#Region "选择dgv行到数组输出"
        ''' <summary>
        ''' Collects Select_Colname values from selected rows, or from all rows when
        ''' Select_ALL_Rows_Flag is set, into Ret_Val starting at index 0. Returns False on error or
        ''' when nothing can be taken.
        ''' </summary>
        Public Function Select_Dgv_Rows(ByRef Dgv As DataGridView, Select_Colname As String, ByRef Ret_Val() As String, Optional Allow_Repeat_Flag As Boolean = False, Optional Allow_Null_Flag As Boolean = False, _
                                          Optional NoSelctRow_Get_CurRow_Flag As Boolean = True, Optional Select_ALL_Rows_Flag As Boolean = False) As Boolean
            Dim Ret_lean As Boolean = False
            ' Ret_Val starts with one Nothing slot. The first accepted value overwrites it,
            ' because jj goes from -1 to 0.
            ReDim Ret_Val(0)
            Dim jj As Integer = -1
            Try
                For Each dgvr As DataGridViewRow In Dgv.Rows
                    If Select_ALL_Rows_Flag Or (Not Select_ALL_Rows_Flag And dgvr.Selected) Then '选择整行
                        Dim ddd As String = OC_DbFiledVal_Ret_StrVal(dgvr.Cells(Select_Colname).Value.ToString)
                        If Not Allow_Null_Flag And ddd = "" Then Continue For '不允许空
                        If Not Allow_Repeat_Flag Then '检查重复
                            ' Duplicates are found by searching the values already collected, so
                            ' only the first occurrence of each value is kept.
                            If Check_arr_samp_strval(Ret_Val, ddd) Then Continue For
                        End If
                        jj += 1
                        ReDim Preserve Ret_Val(jj)
                        Ret_Val(jj) = ddd
                        Ret_lean = True
                    End If
                Next
                ' When no row gave a value, the current row is used as a single value, unless
                ' NoSelctRow_Get_CurRow_Flag is False or there is no current row.
                If Not Ret_lean Then '指定未选择,扫到的是单个编号
                    If Not NoSelctRow_Get_CurRow_Flag Then Return False '不取当前行
                    If Dgv.CurrentRow Is Nothing Then Return False
                    Dim ddd As String = OC_DbFiledVal_Ret_StrVal(Dgv.CurrentRow.Cells(Select_Colname).Value.ToString)
                    If Not Allow_Null_Flag And ddd = "" Then Return False '不允许空
                    jj = 0
                    ReDim Ret_Val(jj)
                    Ret_Val(jj) = ddd
                    Return True
                Else
                    Return True
                End If
            Catch ex As Exception
                MessageBox.Show("选择表格行失败！")
                Return False
            End Try
        End Function
#End Region

#Region "单据操作历史登记"
        ''' <summary>
        ''' The caller-supplied texts have single quotes doubled so an apostrophe cannot end the SQL
        ''' literal. Time, user number, store and machine number come from the current session
        ''' globals.
        ''' </summary>
        Public Function Dj_Operation_History_Add(ywlx As String, djbh As String, OperationReadme As String, Djbz As String) As Boolean
            Dim sqlstr As String = ""
            Try
                sqlstr = "insert into 单据操作历史 (单据类型,事件,单据编号,日期,备注,工号,门店名称,机器编号) values ('" + Replace(ywlx, "'", "''") + "','" + Replace(OperationReadme, "'", "''") + "','" + Replace(djbh, "'", "''") + "','" + Now.ToString(OC_format_DateTime) + "','" + Replace(Djbz, "'", "''") _
                    + "','" + OC_Curr_Gh + "','" + OC_Curr_StoreName + "','" + OC_Curr_jqbh + "')"
                CNmain.RunSql(sqlstr)
                Return True
            Catch ex As Exception
                MessageBox.Show("保存单据操作历史失败" + vbCrLf + ex.Message)
                Return False
            End Try
        End Function

#End Region

#Region "单据操作历史-进程单据修改将原单据号变更"
        ''' <summary>
        ''' Moves every history row for the source bill to the new type and number, and prepends a
        ''' bracketed note naming the old number to each row's 备注.
        ''' </summary>
        Public Function Dj_Operation_History_Chg(Sou_ywlx As String, Sou_djbh As String, New_ywlx As String, New_Djbh As String) As Boolean
            Dim sqlstr As String = ""
            Try
                sqlstr = "update 单据操作历史 set  单据类型='" & Replace(New_ywlx, "'", "''") & "',单据编号='" & Replace(New_Djbh, "'", "''") & "',备注='【这是待审核单号:" & Replace(Sou_djbh, "'", "''") & "的操作记录】'+备注" & _
                    " where 单据编号='" & Replace(Sou_djbh, "'", "''") & "' and 单据类型='" & Replace(Sou_ywlx, "'", "''") & "'"
                CNmain.RunSql(sqlstr)
                Return True
            Catch ex As Exception
                MessageBox.Show("更新单据操作历史失败" + vbCrLf + ex.Message)
                Return False
            End Try
        End Function

#End Region

#Region "设置进货价/库存是否可见"
        ''' <summary>
        ''' Each missing permission hides its whole column list. The per-column Try ignores column
        ''' names that cannot be found, so the remaining columns are still processed.
        ''' </summary>
        Public Sub Set_DGV_YgQx(ByRef DGV As DataGridView, jhj_col() As String, kc_col() As String)
            If Mdl_相关函数_员工.OC_Check_Ygqx("查看进货价", False, "") = False Then
                For i As Integer = 0 To jhj_col.GetUpperBound(0)
                    Try
                        If DGV.Columns(jhj_col(i)).Visible Then DGV.Columns(jhj_col(i)).Visible = False
                    Catch ex As Exception
                    End Try
                Next
            End If
            If Mdl_相关函数_员工.OC_Check_Ygqx("查看商品库存", False, "") = False Then
                For i As Integer = 0 To kc_col.GetUpperBound(0)
                    Try
                        If DGV.Columns(kc_col(i)).Visible Then DGV.Columns(kc_col(i)).Visible = False
                    Catch ex As Exception
                    End Try
                Next
            End If
        End Sub
#End Region

#Region "检查是否是离线销售"
        Public Function Check_Is_LS_Windows() As Boolean
            Try
                Dim commandline As String = ""
                ' The arguments are joined with no separator, and "/LS" is then searched for
                ' case-insensitively anywhere in the result.
                For Each a As String In My.Application.CommandLineArgs
                    commandline += a
                Next
                If commandline.ToUpper.IndexOf("/LS".ToUpper) >= 0 Then Return True
                ' Also counts as offline when Cur_OffLine_State_Flag is set, even without the
                ' switch.
                If Cur_OffLine_State_Flag Then Return True
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Function
#End Region

#Region "检查是否是触屏销售全屏"
        ''' <summary>
        ''' Uses the same joined-argument search as Check_Is_LS_Windows, but only for
        ''' "/TouchScreenLS" and with no offline-flag fallback.
        ''' </summary>
        Public Function Check_Is_TouchScreen_LS_Windows() As Boolean
            Try
                Dim commandline As String = ""
                For Each a As String In My.Application.CommandLineArgs
                    commandline += a
                Next
                If commandline.ToUpper.IndexOf("/TouchScreenLS".ToUpper) >= 0 Then Return True
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Function
#End Region


    End Module
End Namespace
