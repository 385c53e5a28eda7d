' Lists products whose sales over the chosen date range, scaled to a number of days to cover,
' exceed their stock, and can turn the listed rows into a purchase draft. Find_sp builds nested
' SQL from the date pickers, the product filter control, the supplier and the warehouse, then
' hands the reader to CLass_Dgv to fill Dt and the grid. Cread_Data copies grid rows into a new
' table for Frmjh_Creat_Select. The filter panel's state lives in Find_SP_Window_FLag and changes
' only through Find_SP_Window_FLag_SetAndRet, which also lays out the panels; Option Compare Text
' makes string tests such as cmbck.Text = "所有仓库" case-insensitive.
Option Compare Text
Public Class FrmReport_cgxqfx
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    ''' <summary>
    ''' Replaced with a new table on each query; CLass_Dgv keeps a reference to it for totals and
    ''' header sorting.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Find_SP_Window_FLag As Boolean = False
    Public Phb_Flag As Boolean = False

    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' If the permission check for this report fails, Close is called and the rest of
        ' construction is skipped.
        If OC_Check_Ygqx("报表_采购需求分析") = True Then

        Else
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub me_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' Routes the starting value through the property so the panel layout is applied once the
        ' form is first shown.
        Me.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag

    End Sub
    '商品显示与隐藏
    Private Sub btnfind_sp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_sp.Click
        ' Toggles by assigning through the property, so the button text and panel heights follow
        ' the new value.
        Me.Find_SP_Window_FLag_SetAndRet = Not (Find_SP_Window_FLag)

    End Sub
    '该属性是是否要显示查找商品的窗体
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
        End Get
        Set(ByVal Value As Boolean)
            Find_SP_Window_FLag = Value
            ' The setter always re-lays out the panels, even when the value is unchanged.
            Call Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub UC_find_windows_sp1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' Only while the filter panel is shown do its heights follow the filter control's size.
        If Find_SP_Window_FLag Then
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = Pansp.Height + Pansp.Top
        End If
    End Sub
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Pansp.Visible = False
            ' With the filter hidden, the outer panel shrinks to just the pandj strip.
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Pansp.Visible = True
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = Pansp.Top + Pansp.Height
        End If
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        Me.DTPrq2.Value = Get_CurMonth_End_DateAndTime()

        ' Fills the supplier selector; BtnFind is passed in alongside it.
        Uc_Gys1.Fill_Val(False, Me.BtnFind)

        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)

        Fill_Ck(cmbck)
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click

        Dim F As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "采购需求分析")

        ' Guards against the print form being unusable right after construction, in which case
        ' nothing is shown.
        If F Is Nothing OrElse F.IsDisposed Then
            Exit Sub
        End If


        F.ShowDialog()

        ' Disposed only after the modal dialog returns.
        F.Dispose()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()

    End Sub



    Private Sub btnlooksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick, btnlooksp.Click
        look_Doc()
    End Sub

    Private Sub look_Doc()
        If DGV.CurrentRow Is Nothing Then

            MsgBox("请先在表格中选中商品！", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Cls = New Class_SP()

        ' Opens the product view for the 商品编号 of the current row.
        Cls.OPEN_window_SP_Look(DGV.Rows(DGV.CurrentRow.Index).Cells("商品编号").Value.ToString())
    End Sub


    Public Sub Find_sp()

        Dim DtrRD As OleDb.OleDbDataReader = Nothing
        Dim SumCol_Text As String = "商品名称"
        Dim SumcolArr_hj() As String = {"库存数量", "销售数量", "保证库存量", "待审核数量", "需采购量"}
        Dim sql As String = ""
        Dim Sql_SP As String = ""
        Dim Sql_XSSL As String
        Dim YSH_Sql As String

        '进行初步检查
        Dim Ts_tj As Integer = DateDiff(DateInterval.Day, Me.DTPrq1.Value, Me.DTPrq2.Value) + 1
        If Ts_tj <= 0 Then
            MessageBox.Show("请先选择正确的日期！" & vbNewLine & vbNewLine & "终止日期不能小于起始日期")
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor
        Try


            Sql_SP = ""

            ' An empty result means no product condition applies, and later steps skip the "in
            ' (...)" clauses.
            Sql_SP = UC_find_windows_sp1.Get_SQLstr("", Me.cmbck.Text)
            If Sql_SP <> "" Then  '查找符合商品信息条件的商品编号
                Sql_SP = " select 商品编号 from 新商品信息 " _
                                & " where  (" & Sql_SP & ")"

                ' Unless the control's Disp_State_Flag is set, products marked 停用 are left out.
                If UC_find_windows_sp1.Disp_State_Flag = False Then
                    Sql_SP = Sql_SP & " and 停用=false"
                End If
            End If


            ' The supplier narrows the products only while the filter panel is shown; it keeps
            ' product codes that have a wj进货单价 row for that supplier, intersected with any product
            ' condition. Quotes are doubled before embedding.
            If Me.Find_SP_Window_FLag = True And Me.Uc_Gys1.GetBh <> "" Then

                If Sql_SP <> "" Then
                    Sql_SP = "select  商品编号 from wj进货单价  where  商品编号 in (" & Sql_SP & ") "

                    Sql_SP = Sql_SP & " and  供应商编号='" & Replace(Me.Uc_Gys1.GetBh, "'", "''") & "'"
                Else
                    Sql_SP = "select 商品编号 from wj进货单价"
                    Sql_SP = Sql_SP & " where  供应商编号='" & Replace(Me.Uc_Gys1.GetBh, "'", "''") & "'"
                End If

            End If


            Sql_XSSL = ""

            '得到 销售的商品编号、销售数量，累计求和得到销售数量
            Sql_XSSL = "select dtb.商品编号, sum(dtb.数量)*-1 as 销售数量  from 库存动态表 as dtb "
            Sql_XSSL = Sql_XSSL & " where dtb.[日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            ' Only movements whose 业务 is one of the two YwDj_Type values count as sales.
            Sql_XSSL = Sql_XSSL & " and dtb.业务 in ('" & YwDj_Type.Lsd & "','" & YwDj_Type.Pf_zsd & "')"

            If Sql_SP <> "" Then
                Sql_XSSL = Sql_XSSL & " and dtb.商品编号 in (" & Sql_SP & ")"
            End If

            Sql_XSSL = Sql_XSSL & " group by dtb.商品编号"

            If chkjhyd.Checked = False Then

                ' The cover ratio NUDSale_Days / Ts_tj is computed here and embedded as a literal.
                ' With 60 sold over 30 days and 15 days to cover, 保证库存量 = 60 × 0.5 = 30, and the
                ' product is listed only if 30 exceeds its stock; 待审核数量 is fixed at 0 in this
                ' branch.
                sql = "select dtb.*,ck.数量 as 库存数量,0 as 待审核数量,dtb.销售数量/" & Ts_tj & " as 每天销量," & NUDSale_Days.Value & " as 保证销售天数,dtb.销售数量*" & NUDSale_Days.Value / Ts_tj & " as 保证库存量   "

                ' The stock quantity comes from 新商品信息 when the choice is 所有仓库, otherwise from
                ' wj仓库.
                sql = sql & " from (" & Sql_XSSL & ") as dtb left join " & IIf(cmbck.Text = "所有仓库", "新商品信息", "wj仓库") & " as ck on dtb.商品编号=ck.商品编号 "

                sql = sql & " where dtb.销售数量*" & NUDSale_Days.Value / Ts_tj & " > ck.数量"
            Else

                sql = "select dtb.*,ck.数量 as 库存数量," & Ts_tj & " as 统计天数," & NUDSale_Days.Value & " as 销售天数 "
                sql = sql & " from (" & Sql_XSSL & ") as dtb left join " & IIf(cmbck.Text = "所有仓库", "新商品信息", "wj仓库") & " as ck on dtb.商品编号=ck.商品编号 "


                ' Access has no two-argument isnull, so a null sum is replaced through
                ' iif(isnull(...)).
                If LOC_Str_DbType = "access" Then
                    YSH_Sql = "select 商品编号, iif(isnull(sum(统计用数量)),0,sum(统计用数量)) as 待审核数量  from 进货待审核单明细表"

                Else

                    YSH_Sql = "select 商品编号, sum(isnull(统计用数量,0)) as 待审核数量  from 进货待审核单明细表"
                End If
                If Sql_SP <> "" Then
                    YSH_Sql = YSH_Sql & " where 商品编号 in (" & Sql_SP & ")"
                End If
                YSH_Sql = YSH_Sql & " group by 商品编号"


                Dim Ydd_Sl As String = IIf(LOC_Str_DbType = "access", "iif(isnull(ydd.待审核数量),0,ydd.待审核数量)", "isnull(ydd.待审核数量,0)")
                ' Wraps the stock query and left-joins the pending totals, so products without
                ' pending rows still appear, with Ydd_Sl giving them 0.
                sql = "select dtb.*," & Ydd_Sl & " as 待审核数量 ,dtb.销售数量/" & Ts_tj & " as 每天销量," & NUDSale_Days.Value & " as 保证销售天数,dtb.销售数量*" & NUDSale_Days.Value / Ts_tj & " as 保证库存量  from (" & sql & ") as dtb left join (" & YSH_Sql & ") as ydd on dtb.商品编号=ydd.商品编号"

                ' Pending receipts reduce the requirement. With 保证库存量 6, pending 2 and stock 3, 6
                ' - 2 = 4 > 3, so the item is listed. An item with no pending rows counts 0 pending.
                sql = sql & " where dtb.销售数量*" & NUDSale_Days.Value / Ts_tj & " - " & Ydd_Sl & " > dtb.库存数量"
            End If

            ' 需采购量 = 保证库存量 − 库存数量 − 待审核数量; continuing the 30-day example with stock 10 and nothing
            ' pending gives 30 − 10 − 0 = 20. Product details are added by a left join, so a code
            ' missing from 新商品信息 still gives a row with empty details.
            sql = "select dtb.商品编号,sp.条形码,sp.商品名称,dtb.销售数量,dtb.每天销量,dtb.保证销售天数,dtb.保证库存量,dtb.库存数量,dtb.待审核数量,保证库存量-库存数量-待审核数量 as 需采购量,sp.款号,sp.颜色,sp.尺码,sp.类别,sp.单位,sp.产地,sp.库存下限,sp.进货价,sp.最后进货时间,sp.最后进货价 from (" & sql & ") as dtb left join 新商品信息 as sp on dtb.商品编号=sp.商品编号"

            sql = sql & " order by dtb.商品编号"

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            CNmain.RunSql(sql, DtrRD)

            Dt = New DataTable

            ' The reader, target table, grid and total settings are handed over first; the three
            ' OC_ calls below then fill, add a total row and display, in that order.
            CLass_Dgv.T_Dt = Dt

            CLass_Dgv.T_SQLreader = DtrRD

            CLass_Dgv.T_Dgv = DGV

            CLass_Dgv.T_Sumcol_Text = SumCol_Text

            CLass_Dgv.T_Sumcol_hjcols = SumcolArr_hj

            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name

            CLass_Dgv.OC_SQLreader_fill_DT()
            CLass_Dgv.OC_DT_Add_SumRow()
            CLass_Dgv.OC_Dt_To_Dgv()

            If chkxcgsl_qc_xsd.Checked = True Then
                ' The format "0" shows 需采购量 without decimals; only the display changes, not the
                ' stored value.
                DGV.Columns("需采购量").DefaultCellStyle.Format = "0"
            End If

            Call Check_Qx()
        Catch ex As Exception
            MsgBox("统计出错！" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            ' On failure the grid keeps whatever it showed before; the Finally block still runs.
            Exit Sub

        Finally
            If Not IsNothing(DtrRD) Then
                ' The reader is closed only after CLass_Dgv has read it.
                DtrRD.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub btnCreat_jhd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreat_jhd.Click
        Call Cread_Data()
    End Sub
    Private Sub Cread_Data()

        ' The chosen column, 销售数量 by default, supplies each row's 进货数.
        Dim ModInf As New FrmSelect_Info("进货数:", "销售数量", {"销售数量", "保证库存量", "需采购量"})
        If ModInf.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim Sel_Type As Integer

        '选择商品数据源类型
        Sel_Type = MsgBox("选择的商品:" & vbNewLine & _
                            "是(Yes):所有商品" & vbNewLine & _
                            "否(No ):选中的商品" & vbNewLine & _
                             "取消(Cancel):返回", MsgBoxStyle.YesNoCancel)

        If Sel_Type = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim Dt1 As New DataTable '供生成单据的表       
        Dt1.Columns.Add("序号", GetType(Integer))
        Dt1.Columns.Add("商品编号", GetType(String))
        Dt1.Columns.Add("条形码", GetType(String))
        Dt1.Columns.Add("商品名称", GetType(String))
        Dt1.Columns.Add("款号", GetType(String))
        Dt1.Columns.Add("颜色", GetType(String))
        Dt1.Columns.Add("尺码", GetType(String))
        Dt1.Columns.Add("类别", GetType(String))
        Dt1.Columns.Add("单位", GetType(String))
        Dt1.Columns.Add("进货价", GetType(Decimal))
        Dt1.Columns.Add("最后进货价", GetType(Decimal))
        Dt1.Columns.Add("供应商", GetType(String))
        Dt1.Columns.Add("供应商价", GetType(Decimal))
        Dt1.Columns.Add("进货数", GetType(Decimal))
        Dt1.Columns.Add("进货单价", GetType(Decimal))
        Dt1.Columns.Add("折扣", GetType(Decimal))
        Dt1.Columns.Add("金额", GetType(Decimal))

        Dim Row1 As DataRow
        For Each Row As DataGridViewRow In DGV.Rows
            ' And binds tighter than Or: Yes takes every row, No takes only selected rows.
            If Sel_Type = MsgBoxResult.Yes Or Sel_Type = MsgBoxResult.No And Row.Selected = True Then

                ' Rows with an empty 商品编号 are skipped and get no 序号.
                If OC_DbFiledVal_Ret_StrVal(Row.Cells("商品编号").Value) <> "" Then

                    Row1 = Dt1.NewRow

                    ' Numbered from 1 by the count before the row is added.
                    Row1.Item("序号") = Dt1.Rows.Count + 1
                    Row1.Item("商品编号") = Row.Cells("商品编号").Value
                    Row1.Item("条形码") = Row.Cells("条形码").Value
                    Row1.Item("商品名称") = Row.Cells("商品名称").Value
                    Row1.Item("款号") = Row.Cells("款号").Value
                    Row1.Item("颜色") = Row.Cells("颜色").Value
                    Row1.Item("尺码") = Row.Cells("尺码").Value
                    Row1.Item("类别") = Row.Cells("类别").Value
                    Row1.Item("进货价") = Row.Cells("进货价").Value
                    Row1.Item("最后进货价") = Row.Cells("最后进货价").Value

                    ' Supplier and prices start blank or 0 with 折扣 1, left for the next form to
                    ' fill.
                    Row1.Item("供应商") = ""
                    Row1.Item("供应商价") = 0

                    Row1.Item("进货数") = OC_DbFiledVal_Ret_DecimalVal(Row.Cells(ModInf.cmblb.Text).Value)
                    Row1.Item("进货单价") = 0
                    Row1.Item("折扣") = 1
                    Row1.Item("金额") = 0
                    Dt1.Rows.Add(Row1)
                End If
            End If
        Next


        If Dt1.Rows.Count = 0 Then
            MessageBox.Show("没有商品需要生成单据！")
            Exit Sub
        End If

        Dim FRM = New Frmjh_Creat_Select
        FRM.Show()
        ' The form is shown modelessly and receives its data right after Show.
        FRM.Set_DataSource(Dt1)

    End Sub


    Private Sub Check_Qx()
        ' A zero-length array is passed as the first list.
        Dim Qxarr0(-1) As String
        Dim Qxarr1() As String = {"库存数量"}

        ' ReDim without Preserve resizes the array to hold one entry for each cmbck item.
        ReDim Qxarr1(cmbck.Items.Count - 1)
        For i = 0 To cmbck.Items.Count - 1
            Qxarr1(i) = cmbck.Items(i).ToString
        Next

        ' Reapplied after every query and after grid settings change, since both can bring columns
        ' back.
        Set_DGV_YgQx(DGV, Qxarr0, Qxarr1)
    End Sub

    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim FDM = New frmDgvMenu(Me, DGV)
        FDM.Left = MousePosition.X
        FDM.Top = MousePosition.Y
        FDM.ShowDialog()
        FDM.Dispose()
        ' The grid settings dialog can change columns, so the permission rules are applied again.
        Call Check_Qx()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub


    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Header clicks go to CLass_Dgv, which holds the table behind the grid.
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

End Class
