' Shows a stock movement detail report for a date range, one row per movement with its product.
' The constructor checks the user's permission, and the load handler fills the filter controls.
' Find_sp builds an OLE DB query from the warehouse, the optional product filter panel, colour,
' size and supplier. It splits each row's signed quantity into per-category columns, then passes
' the table to CLass_Dgv, which numbers the rows, adds totals and fills the grid.
' Find_SP_Window_FLag controls both the panel's layout and whether the panel's conditions go into
' the query.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Public Class frmreport_spkcmxb
    ''' <summary>
    ''' Kept for the life of the form: Find_sp sets its properties again on every run, and column
    ''' header clicks pass the sorting to it.
    ''' </summary>
    Private CLass_Dgv As New Class_SQLRD_DT_DGV
    Private Dt As DataTable = New DataTable
    '------------------------------------------
    Private Find_SP_Window_FLag As Boolean = False

    Public Sub New()

        '调用设计器所必需的。
        Me.InitializeComponent()
        Call SetIcon(Me)

        '在 InitializeComponent() 调用之后添加任何初始化。
        If OC_Check_Ygqx("报表_商品库存汇总表\明细表", True, "") = False Then
            Me.Close()
            Exit Sub
        End If
        '------------------------------------------------------------------------

    End Sub
    ''' <summary>
    ''' 窗口是否在当前之上可见
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Setting the flag through the property applies the layout for its current value, which is
        ' hidden at first.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub

    ''' <summary>
    ''' The setter always redraws the panel, so assigning the same value still lays it out again.
    ''' </summary>
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        ' Keeps Pan_find tall enough to hold the filter control while it is shown. When it is
        ' hidden, the height stays at pandj's.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
    End Sub
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            UC_find_windows_sp1.Visible = False
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            UC_find_windows_sp1.Visible = True
            Pan_find.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
        End If
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The date range defaults to the current calendar month.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()

        Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Bs_zsd, True, True, True)
        ' Fill_Val receives cmbdispsort, but the list is cleared below, so only the two sort
        ' choices remain.
        Uc_Gys1.Fill_Val(False, cmbdispsort)
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True

        cmbdispsort.Items.Clear()
        cmbdispsort.Items.Add("单据日期")
        cmbdispsort.Items.Add("实际录单顺序")
        cmbdispsort.Text = "单据日期"

    End Sub

    '打印
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' The date range goes into the printout header. Get_Tab_Dgv_Name selects the saved layout
        ' for this grid.
        Dim prndgv As frmprndgv = New frmprndgv(DGV, Get_Tab_Dgv_Name, "商品库存明细表", "起始时间:" & DTPrq1.Text & vbCrLf &
                                                "终止时间:" & DTPrq2.Text)

        If (prndgv Is Nothing OrElse prndgv.IsDisposed) Then
            Exit Sub
        End If

        prndgv.ShowDialog()
        prndgv.Dispose()
    End Sub
    '统计
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    Public Sub Find_sp()
        ' Every name in hjcols must match a column the table really has: the query aliases 变动数量
        ' and 金额, or the category columns added after loading.
        Dim Dgv_Sumcol_Text As String = "商品名称"

        Dim hjcols() As String = New String() {"变动数量", "金额",
                                               "采购入库", "采购退货", "零售", "零售退货", "批发销售", "批发退货",
                                               "盘盈", "盘亏", "报损", "报溢", "调拨", "转出", "转入"}
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))
        Dt.Columns.Add("", GetType(Decimal))


        Dim str As String = ""

        Dim rd As OleDbDataReader = Nothing
        Dim sql As String
        Dim sql2 As String

        Cursor = Cursors.WaitCursor

        Try

            ' The id of each 库存动态表 row is returned as 实际录单顺序, which is used as the order in which
            ' entries were made.
            sql = "select 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,库存动态表.颜色,库存动态表.尺码,新商品信息.类别,新商品信息.单位,库存动态表.业务,库存动态表.日期,库存动态表.单位名称,库存动态表.单据编号,"
            sql += "库存动态表.数量 as 变动数量,库存动态表.金额,库存动态表.仓库,库存动态表.id as 实际录单顺序  "
            sql += " from 库存动态表  left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            ' Both dates are formatted with OC_format_DateTime, and BETWEEN includes both ends of
            ' the range.
            sql += " where 库存动态表.[日期] between ###" + DTPrq1.Value.ToString(Mdl_全局变量.OC_format_DateTime) + "### and ###"
            sql += DTPrq2.Value.ToString(Mdl_全局变量.OC_format_DateTime) + "###"

            '添加仓库条件
            If cmbck.Text <> "所有仓库" Then
                ' Single quotes are doubled so the warehouse name stays inside the SQL literal.
                ' The same is done for colour, size and supplier.
                sql += " and 库存动态表.[仓库]='" & Replace(cmbck.Text, "'", "''") & "'"
            End If

            '添加商品查找条件
            If (Find_SP_Window_FLag = True) Then
                ' When the panel is hidden, str stays empty and no product condition is added.
                str = UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)
            End If
            If Not (str = "") Then
                sql += " and (" & str & ")"
            End If

            '添加颜色
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then
                sql += " and 库存动态表.颜色='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            End If
            '添加尺码
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then
                sql += " and 库存动态表.尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
            End If
            '添加供应商
            If Uc_Gys1.GetBh <> "" Then
                sql2 = "select  商品编号"
                sql2 += " from  wj进货单价"
                sql2 += " where 供应商编号='" & Replace(Uc_Gys1.GetBh, "'", "''") & "'"

                sql += " and 库存动态表.商品编号 in (" & sql2 & ")"
            End If

            ' Both orders group rows by product first. Date order breaks ties by id, so entries on
            ' the same day keep their entry order.
            Select Case cmbdispsort.Text
                Case "实际录单顺序"
                    sql += " order by 库存动态表.商品编号,库存动态表.id"
                Case Else
                    sql += " order by 库存动态表.商品编号,库存动态表.日期,库存动态表.id"
            End Select

            '---------启动查询----------------
            Call Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' RunSql hands the opened reader back through rd, which the Finally block closes.
            CNmain.RunSql(sql, rd)

            ' A new table on every run keeps the columns from an earlier run from piling up.
            Dt = New DataTable
            Dt.Load(rd)

            ' The category columns stay DBNull unless a row's business type sets one of them.
            Dt.Columns.Add("采购入库", GetType(Decimal))
            Dt.Columns.Add("采购退货", GetType(Decimal))
            Dt.Columns.Add("零售", GetType(Decimal))
            Dt.Columns.Add("零售退货", GetType(Decimal))
            Dt.Columns.Add("批发销售", GetType(Decimal))
            Dt.Columns.Add("批发退货", GetType(Decimal))
            Dt.Columns.Add("盘盈", GetType(Decimal))
            Dt.Columns.Add("盘亏", GetType(Decimal))
            Dt.Columns.Add("报损", GetType(Decimal))
            Dt.Columns.Add("报溢", GetType(Decimal))
            Dt.Columns.Add("调拨", GetType(Decimal))
            Dt.Columns.Add("转出", GetType(Decimal))
            Dt.Columns.Add("转入", GetType(Decimal))

            Dim row As DataRow
            Dim shuliang_temp As Decimal
            For Each row In Dt.Rows
                shuliang_temp = CDec(row("变动数量"))

                ' A negative quantity means stock going out, and each category stores a positive
                ' amount. A wholesale row of -5 puts 5 in 批发销售, and +3 puts 3 in 批发退货. Purchases
                ' work the other way: +10 goes to 采购入库, and -2 puts 2 in 采购退货. Business types not
                ' listed fill no category.
                Select Case row("业务")
                    Case Mdl_全局变量.YwDj_Type.Jh_zsd
                        If shuliang_temp >= 0 Then
                            row("采购入库") = shuliang_temp
                        Else
                            row("采购退货") = shuliang_temp * -1
                        End If
                    Case Mdl_全局变量.YwDj_Type.Pf_zsd
                        If shuliang_temp < 0 Then
                            row("批发销售") = shuliang_temp * -1
                        Else
                            row("批发退货") = shuliang_temp
                        End If
                    Case Mdl_全局变量.YwDj_Type.Lsd
                        If shuliang_temp < 0 Then
                            row("零售") = shuliang_temp * -1
                        Else
                            row("零售退货") = shuliang_temp
                        End If
                    Case Mdl_全局变量.YwDj_Type.Pd_zsd
                        If shuliang_temp < 0 Then
                            row("盘亏") = shuliang_temp * -1
                        Else
                            row("盘盈") = shuliang_temp
                        End If
                    Case Mdl_全局变量.YwDj_Type.Bs_zsd
                        ' Loss quantities are negated. Overage and 调拨 quantities are copied with
                        ' their sign unchanged.
                        row("报损") = shuliang_temp * -1
                    Case Mdl_全局变量.YwDj_Type.By_zsd
                        row("报溢") = shuliang_temp
                    Case Mdl_全局变量.YwDj_Type.Db_zsd
                        row("调拨") = shuliang_temp
                    Case Mdl_全局变量.YwDj_Type.Zc_zsd
                        ' The transfer type splits by sign: -4 puts 4 in 转出, and +4 puts 4 in 转入.
                        If shuliang_temp < 0 Then
                            row("转出") = shuliang_temp * -1
                        Else
                            row("转入") = shuliang_temp
                        End If
                End Select
            Next

            CLass_Dgv.T_Dt = Dt
            ' After the row number is added, 实际录单顺序 is moved to the last column position.
            CLass_Dgv.OC_Dt_Add_No()
            Dt.Columns("实际录单顺序").SetOrdinal(Dt.Columns.Count - 1)
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Dgv_Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = True
            CLass_Dgv.T_table_Name = Get_Tab_Dgv_Name()

            '------统计显示排列顺序------
            Call CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            Call Check_Qx()
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed, the cursor is restored and the progress prompt is dismissed
            ' whether the run succeeds or fails.
            If IsNothing(rd) = False Then
                rd.Close()
            End If

            Cursor = Cursors.Default

            Call Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub Check_Qx()

    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Call CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        ' The settings dialog opens at the mouse position and works on the same grid key as
        ' printing.
        Dim frmdgvset As frmDgvMenu = New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        frmdgvset.Left = MousePosition.X
        frmdgvset.Top = MousePosition.Y

        frmdgvset.ShowDialog()
        frmdgvset.Dispose()

        Call Check_Qx()
    End Sub
    Private Function Get_Tab_Dgv_Name() As String
        ' This key combines the form and grid names. The print and grid settings dialogs both use
        ' it.
        Return Me.Name & "." & Me.DGV.Name
    End Function
    Private Sub btnlookdj_Click(sender As Object, e As EventArgs) Handles btnlookdj.Click
        Dim djh As String = ""
        Dim ywdj_Type As String = ""
        ' A current row is required, because the document number and business type are read from
        ' its cells.
        If IsNothing(DGV.CurrentRow) = True Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        End If
        djh = DGV.CurrentRow.Cells("单据编号").Value.ToString
        ywdj_Type = DGV.CurrentRow.Cells("业务").Value.ToString

        ' Opens the source document by its business type and 单据编号.
        Call Look_YWDJ(ywdj_Type, djh, False, False)
    End Sub
    Private Sub DGV_DoubleClick(sender As Object, e As EventArgs) Handles DGV.DoubleClick
        ' A double click reuses the view-document handler, so the same selected-row check applies.
        Call btnlookdj_Click(DGV, e)
    End Sub
    Private Sub DGV_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = MouseButtons.Right Then
            ' Right clicks go to the shared grid menu handler along with the screen position of
            ' the mouse.
            Call proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub
End Class
