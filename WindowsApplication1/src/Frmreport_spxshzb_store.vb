' Builds a per-store sales and stock summary grid. Find_sp runs one stock-left-join-sales query
' per selected store, unions them, and loads the result into a side table. It then loads a product
' header table with zeroed per-store and subtotal columns and copies each side-table row into it
' by product code. CLass_Dgv appends the sum row and binds the table to DGV, and Check_Qx then
' hides stock columns by permission. lookmx opens the detail report with the same filters and
' dates. Option Compare Text makes the = comparisons in this file, including the product-code
' match, ignore case.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class Frmreport_spxshzb_store
#Region "变量定义"
    '类变量

    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable 'DGV控件加载数据用的数据表
#End Region


    ''' <summary>
    ''' Runs the window permission check after the designer setup; if it fails, the form is closed
    ''' and the rest of the constructor is skipped.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

        SetIcon(Me)


        '检查是否有报表窗口权限
        If OC_Check_Ygqx("报表_商品销售汇总表\明细表", True, "") = False Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Grows Pansp and then Pan_find so each encloses the search control after it changes height.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(sender As System.Object, e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        Pan_find.Height = Pansp.Height + Pansp.Top
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()



        Fill_Uc_Find_windows_Sp(Me.UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True
        Uc_Select_StoreName1.Init_Val(False, True)

        ' Called once by hand so the panel heights match the layout after the search control is
        ' filled.
        UC_find_windows_sp1_Resize(Me, Nothing)

    End Sub

    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click

        ' The grid key Me.Name & "." & DGV.Name is the same string Find_sp gives CLass_Dgv as
        ' T_table_Name.
        Dim Form1 As New frmPrnDGV(Me.DGV, Me.Name & "." & DGV.Name, "按门店统计商品销售情况", _
                                   "起始时间:" & DTPrq1.Text & vbCrLf & _
                                   "终止时间:" & DTPrq2.Text)
        If Form1 Is Nothing OrElse Form1.IsDisposed Then Exit Sub
        Form1.ShowDialog()
        Form1.Dispose()
    End Sub


#Region "查找"


    Private Sub BtnFind_Click_1(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    ''' <summary>
    ''' Public, so it can be called without the Find button.
    ''' </summary>
    Public Sub Find_sp()
        Dim Rd As OleDb.OleDbDataReader = Nothing


        ' Ends up holding the names of the columns CLass_Dgv totals in the sum row.
        Dim Arr_Col_Name() As String = {""} '合计行数据
        Dim SumCol_str As String = "商品编号"
        ' Gets one SQL string per store. Arr_Col_Index starts at -1, so the first ReDim Preserve
        ' overwrites the placeholder slot 0.
        Dim Arr_Col() As String = {""}
        Dim Arr_Col_Index As Integer = -1


        Dim Sqlstr As String
        Dim i, j As Integer

        Dim sp_sql As String = ""


        Dim Strtemp, Strtemp1 As String
        Dim Strtemp_base As String


        Dim Strtemp_pub As String

        Cursor = Cursors.WaitCursor

        Try

            ' An empty store choice exits inside the Try, so the Finally block still restores the
            ' cursor.
            If Uc_Select_StoreName1.Get_Select_StoreName_To_Str = "" Then
                MessageBox.Show("请先选择统计的门店！")
                Exit Sub
            End If

            ' For upper bound u this gives 3u+6 slots. For example, 2 stores (u=1) give indices 0
            ' to 8: six store columns, then the three subtotals at 3(u+1) to 3(u+1)+2.
            ReDim Arr_Col_Name(Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0) * 3 + 3 + 2) '每个门店都增加3项合计，末尾再增加3项合计+排序列


            For i = 0 To Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0)
                '汇总列名数组
                Strtemp = Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(i)
                Arr_Col_Name(i * 3) = Strtemp & "销售数量"
                Arr_Col_Name(i * 3 + 1) = Strtemp & "销售金额"
                Arr_Col_Name(i * 3 + 2) = Strtemp & "库存数"
            Next

            Arr_Col_Name((Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0) + 1) * 3) = "小计销售数量"
            Arr_Col_Name((Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0) + 1) * 3 + 1) = "小计销售金额"
            Arr_Col_Name((Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0) + 1) * 3 + 2) = "小计库存数"


            '获取多个SQL语句
            For i = 0 To Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0)

                Strtemp_pub = Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(i)

                Strtemp = ""
                Strtemp1 = ""
                Strtemp_base = ""

                ' Gets the product filter condition for this store; an empty result means no
                ' product filter is added.
                sp_sql = UC_find_windows_sp1.Get_SQLstr(Strtemp_pub, "")

                '查询每个门店库存情况SQL
                Strtemp = "select 名称 as 仓库 from 仓库信息 where 门店名称='" & Strtemp_pub.Replace("'", "''") & "'"
                ' Sums stock per product over the warehouses whose store name matches the current
                ' store.
                Strtemp = "select [商品编号],sum(数量) as  库存数 from spyscmb where 仓库 in (" & Strtemp & ") "

                If sp_sql <> "" Then Strtemp = Strtemp & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & sp_sql & ")"

                '颜色尺码
                If UC_find_windows_sp1.Cmbys.Text <> "" Then Strtemp = Strtemp & " and spyscmb.颜色='" & UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
                If UC_find_windows_sp1.cmbcm.Text <> "" Then Strtemp = Strtemp & " and spyscmb.尺码='" & UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
                Strtemp = Strtemp & " group by 商品编号"



                ' Sums sale quantity, amount and cost per product for this store within the date
                ' range, limited to the three business types added below.
                Strtemp1 = "select 商品编号,sum(数量) as 销售数量,sum(金额) as  销售金额,sum(成本金额) as  销售成本 "
                Strtemp1 = Strtemp1 & " from  库存动态表  where 门店名称 = '" & Strtemp_pub.Replace("'", "''") & "'"
                Strtemp1 = Strtemp1 & " and  [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

                'sp_sql
                If sp_sql <> "" Then Strtemp1 = Strtemp1 & " and 商品编号 in ( select 商品编号 from 新商品信息 where " & sp_sql & ")"

                '限制仅显示销售
                Strtemp1 = Strtemp1 & " and 业务 in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "','" & YwDj_Type.Lsd & "')"


                If UC_find_windows_sp1.Cmbys.Text <> "" Then Strtemp1 = Strtemp1 & " and 库存动态表.颜色='" & UC_find_windows_sp1.Cmbys.Text.Replace("'", "''") & "'"
                If UC_find_windows_sp1.cmbcm.Text <> "" Then
                    Strtemp1 = Strtemp1 & " and 库存动态表.尺码='" & UC_find_windows_sp1.cmbcm.Text.Replace("'", "''") & "'"
                End If

                Strtemp1 = Strtemp1 & " group by 商品编号"


                ' The left join starts from the stock side, so a product with sales but no stock
                ' row at this store is dropped. A product with stock but no sales gets null sale
                ' fields. The literal store name tags each row so the merge loop can pick its
                ' columns.
                Sqlstr = "select kc.商品编号,dtb.销售数量,dtb.销售金额,dtb.销售成本,kc.库存数,'" & Strtemp_pub.Replace("'", "''") & "' as 门店名称"
                Sqlstr = Sqlstr & " from  (" & Strtemp & ") as kc left join  (" & Strtemp1 & ") as dtb on kc.商品编号=dtb.商品编号"

                Arr_Col_Index = Arr_Col_Index + 1
                ReDim Preserve Arr_Col(Arr_Col_Index)
                Arr_Col(Arr_Col_Index) = Sqlstr
            Next

            ' UNION ALL keeps every row, so the result has one row per product per store.
            Sqlstr = ""
            For i = 0 To Arr_Col.GetUpperBound(0)
                If i = 0 Then
                    Sqlstr = "  ( " & Arr_Col(i) & " ) "
                Else
                    Sqlstr = Sqlstr & " union all  ( " & Arr_Col(i) & " )"
                End If
            Next


            Console.WriteLine(Sqlstr)

            '执行SQL语句
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(Sqlstr.ToString, Rd)

            Dim Dt_库存动态表数据 As New DataTable
            Dt_库存动态表数据.Load(Rd) '填充数据表数据

            Rd.Close() '关闭数据读取器

            Dim Strtemp_xq As String
            Strtemp_xq = UC_find_windows_sp1.Cmbys.Text
            If Strtemp_xq = "" Then Strtemp_xq = "所有"

            Dim Strtemp_cm As String
            Strtemp_cm = UC_find_windows_sp1.cmbcm.Text
            If Strtemp_cm = "" Then Strtemp_cm = "所有"

            '创建表头数据表语句
            Sqlstr = "select 商品编号,条形码,商品名称 ,'" & Strtemp_xq.Replace("'", "''") & "' as 颜色 ,'" & Strtemp_cm.Replace("'", "''") & "' as 尺码 ,单位"

            ' These column names must match the names in Arr_Col_Name and the 门店名称 tag, or the
            ' lookups in the merge loop and the sum-row setup will not find them.
            For j = 0 To Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0)
                Sqlstr = Sqlstr & ",0.0 as " & Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(j) & "销售数量"
                Sqlstr = Sqlstr & ",0.0 as " & Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(j) & "销售金额"
                Sqlstr = Sqlstr & ",0.0 as " & Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(j) & "库存数"
            Next
            Sqlstr = Sqlstr & ",0.0 as 小计销售数量"
            Sqlstr = Sqlstr & ",0.0 as 小计销售金额"
            Sqlstr = Sqlstr & ",0.0 as 小计库存数"
            Sqlstr = Sqlstr & " from 新商品信息  "


            '设置查询条件
            sp_sql = UC_find_windows_sp1.Get_SQLstr("", "")
            ' Uses no store argument, so the header rows follow only the general product filter.
            If sp_sql <> "" Then Sqlstr = Sqlstr & " where 商品编号 in ( select 商品编号 from 新商品信息 where " & sp_sql & ")"

            '根据设置决定显示内容
            If chkonlydispsale.Checked = True Then

                ' Adds " and " or " where " depending on whether the product filter already opened
                ' a WHERE clause.
                If sp_sql <> "" Then
                    Sqlstr = Sqlstr & " and "
                Else
                    Sqlstr = Sqlstr & " where "
                End If

                Dim Strtemp_dt As String = "" '有销售记录的SQL语句
                Dim Strtemp_store As String

                Strtemp_dt = "select 商品编号  from  库存动态表  where 门店名称  in ("
                For j = 0 To Uc_Select_StoreName1.Get_Select_StoreName_To_Arr.GetUpperBound(0)
                    Strtemp_store = Uc_Select_StoreName1.Get_Select_StoreName_To_Arr(j)
                    Strtemp_dt = Strtemp_dt & "'" & Strtemp_store.Replace("'", "''") & "',"
                Next

                ' Removes the trailing comma left by the loop.
                Strtemp_dt = Strtemp_dt.Trim(",")

                Strtemp_dt = Strtemp_dt & ") and  [日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
                '仅显示销售
                Strtemp_dt = Strtemp_dt & " and 业务 in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "','" & YwDj_Type.Lsd & "')"
                Sqlstr = Sqlstr & " 商品编号 in (" & Strtemp_dt & ")"
            End If

            Sqlstr = Sqlstr & " order by 商品编号"


            CNmain.RunSql(Sqlstr, Rd)   '执行查询
            ' A new table on each search, so rows and columns from the last run do not carry over.
            Dt = New DataTable '填充数据表数据
            CLass_Dgv.T_SQLreader = Rd
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.OC_SQLreader_fill_DT()
            Rd.Close()

            Dim 商品编号 As String
            Dim 仓库 As String
            Dim 销售量 As Decimal
            Dim 销售额 As Decimal
            Dim 库存数 As Decimal

            ' Merges results by scanning the header rows for a matching product code and stopping
            ' at the first match. Sale sums are multiplied by -1, so a stored -3 shows as 3.
            ' Subtotals accumulate across stores: stock 5 in store A plus 2 in store B gives 小计库存数
            ' 7.
            For Each Rowtemp_KCDT As DataRow In Dt_库存动态表数据.Rows
                商品编号 = Rowtemp_KCDT("商品编号")
                仓库 = Rowtemp_KCDT("门店名称")
                销售量 = OC_DbFiledVal_Ret_DecimalVal(Rowtemp_KCDT("销售数量")) * -1
                销售额 = OC_DbFiledVal_Ret_DecimalVal(Rowtemp_KCDT("销售金额")) * -1
                库存数 = OC_DbFiledVal_Ret_DecimalVal(Rowtemp_KCDT("库存数"))

                For Each Rowtemp_表头 As DataRow In Dt.Rows
                    If Rowtemp_表头("商品编号") = 商品编号 Then
                        Rowtemp_表头(仓库 & "销售数量") = 销售量
                        Rowtemp_表头(仓库 & "销售金额") = 销售额
                        Rowtemp_表头(仓库 & "库存数") = 库存数
                        Rowtemp_表头("小计销售数量") += 销售量
                        Rowtemp_表头("小计销售金额") += 销售额
                        Rowtemp_表头("小计库存数") += 库存数
                        Exit For
                    End If
                Next
            Next
            ' Unbinding first lets the new table's column set replace the old one.
            DGV.DataSource = Nothing '清除原有列名

            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV

            CLass_Dgv.T_Sumcol_Text = SumCol_str
            CLass_Dgv.T_Sumcol_hjcols = Arr_Col_Name
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' Adds the sum row for the columns in Arr_Col_Name before the table is bound to the
            ' grid.
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            ' Formats columns by matching part of the name, so every store column and subtotal
            ' column of the same kind gets the same format.
            For i = 0 To Me.DGV.Columns.Count - 1
                If Me.DGV.Columns(i).Name.IndexOf("销售数量") > -1 Or Me.DGV.Columns(i).Name.IndexOf("库存数") > -1 Then
                    Me.DGV.Columns(i).DefaultCellStyle.Format = OC_format_Num
                    Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                If Me.DGV.Columns(i).Name.IndexOf("销售金额") > -1 Then
                    Me.DGV.Columns(i).DefaultCellStyle.Format = LOA_Str_dj_xsd
                    Me.DGV.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Me.DGV.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If

            Next


            Me.DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells) '调整列宽


            ' Runs after binding, because it works on the grid's current columns.
            Check_Qx()

        Catch ex As Exception
            MsgBox("报表统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
            If Not IsNothing(Rd) Then Rd.Close()
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try


    End Sub

    ''' <summary>
    ''' Collects every column whose name contains "库存数" after its first character. It passes these
    ''' as the column-header list, with an empty name list, to Set_DGV_YgQx.
    ''' </summary>
    Private Sub Check_Qx()
        Dim Arr_YgQx_Col_name() As String '员工权限处理的隐藏列
        Dim Arr_YgQx_Col_Text() As String = {} '员工权限隐藏列列头


        Dim i As Integer
        Dim Colindex_kcs As Integer = -1

        '仅对库存数根据权限隐藏列
        For i = 0 To DGV.Columns.Count - 1
            If DGV.Columns(i).Name.IndexOf("库存数") > 0 Then
                Colindex_kcs = Colindex_kcs + 1
                ReDim Preserve Arr_YgQx_Col_Text(Colindex_kcs)
                Arr_YgQx_Col_Text(Colindex_kcs) = DGV.Columns(i).Name '获取列头
            End If
        Next


        ' An upper bound of -1 gives a zero-length array.
        ReDim Arr_YgQx_Col_name(-1)
        Set_DGV_YgQx(DGV, Arr_YgQx_Col_name, Arr_YgQx_Col_Text)
    End Sub
#End Region


    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click

        Dim Form1 As New frmDgvMenu(Me, Me.DGV, "", Nothing, Nothing)

        Form1.Left = MousePosition.X
        Form1.Top = MousePosition.Y
        Form1.ShowDialog()
        Form1.Dispose()

        ' Re-applied after the grid settings dialog, so stock columns the user can't see do not
        ' come back.
        Check_Qx()

    End Sub

    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub lookmx()

        Dim sp_bh As String


        ' With no current row, or on the last grid row, no product code is passed, so the detail
        ' report is not narrowed to one product.
        If IsNothing(DGV.CurrentRow) = True OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
            sp_bh = ""
        Else
            sp_bh = DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If

        Dim Str_pw As New frmreport_spxsmxb
        If Str_pw Is Nothing OrElse Str_pw.IsDisposed = True Then
            Exit Sub
        End If

        Str_pw.Show()
        ' The search filters are copied before the product code and dates are set, and Find_sp
        ' runs last so it uses all of them.
        Copy_UC_find_windows_sp(UC_find_windows_sp1, Str_pw.UC_find_windows_sp1)
        Str_pw.Find_SP_Window_FLag_SetAndRet = True
        If sp_bh <> "" Then Str_pw.UC_find_windows_sp1.Txtspbh.Text = sp_bh
        Str_pw.DTPrq1.Value = DTPrq1.Value
        Str_pw.DTPrq2.Value = DTPrq2.Value

        Str_pw.Find_sp()

    End Sub
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles Btnlookmx.Click
        lookmx()
    End Sub
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        lookmx()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Passes the clicked column index to CLass_Dgv.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
End Class
