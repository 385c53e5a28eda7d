Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx


Public Class frmreport_spxshzb
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    '---包含弹出式找商品设置窗体的参数-------
    Dim Find_SP_Window_FLag As Boolean = False
    Public Phb_Flag As Boolean = False
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)

        If OC_Check_Ygqx("报表_商品销售汇总表\明细表", True, "") = False Then
            Me.Close()
            Return
        End If
    End Sub
    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Routing the initial false flag through the property runs Find_SP_Windows_Disp once, so
        ' the product-filter panel starts hidden and the button caption and panel heights match
        ' that state.
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not (Find_SP_Window_FLag)
    End Sub
    ''' <summary>
    ''' Assigning this property is the way to show or hide the product-filter panel, because the
    ''' setter stores the flag and immediately re-lays out the panels; lookmx sets it on the detail
    ''' form the same way.
    ''' </summary>
    Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return (Find_SP_Window_FLag)
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property
    ''' <summary>
    ''' Panel heights follow the filter control only while it is shown, so a size change of the
    ''' hidden control leaves the collapsed layout alone.
    ''' </summary>
    Private Sub UC_find_windows_sp1_Resize(sender As Object, e As EventArgs) Handles UC_find_windows_sp1.Resize
        If Find_SP_Window_FLag Then
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = Pansp.Height + Pansp.Top
        End If
    End Sub
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Pansp.Visible = False
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Pansp.Visible = True
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = Pansp.Top + Pansp.Height
        End If
    End Sub
    ''' <summary>
    ''' The date range defaults to the whole current month, and the later resize call changes
    ''' heights only if the filter flag is already true.
    ''' </summary>
    Private Sub my_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Uc_kh1.Fill_Val(False, DTPrq1)
        Uc_Gys1.Fill_Val(False, Nothing)
        Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True
        Fill_Ck(cmbck, "", True, True, True)
        Fill_Yggh(cmbgh)
        Fill_Yggh(cmbywy)
        Fill_StoreName(cmbStoreName, True, True, True)
        UC_find_windows_sp1_Resize(Me, Nothing)
    End Sub
    Private Sub BtnPrn_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrn.Click
        Dim X As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "商品销售汇总表", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If X Is Nothing OrElse X.IsDisposed Then
            Return
        End If

        X.ShowDialog()
        X.Dispose()
    End Sub
    Private Sub BtnFind_Click_1(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub
    Private Sub btnchart_Click(sender As System.Object, e As System.EventArgs) Handles btnchart.Click
        ' The row count passed is one less than the grid's, which leaves out the last row that
        ' Find_sp fills as the total row.
        Chart_Disp(DGV, LBmain.Text, "商品名称", New String() {"销售数量", "销售金额", "销售成本", "销售毛利", "日均数量", "日均金额"}, DGV.Rows.Count - 1)
    End Sub
    ''' <summary>
    ''' A sales subquery and a purchase subquery, both grouped by product code, are built and
    ''' left-joined, then product details are added and the rows are ordered. The computed columns
    ''' are filled in per row and the table is bound to DGV with a total row.
    ''' </summary>
    Sub Find_sp()
        Dim Rd As OleDbDataReader = Nothing
        Dim ColS() As String = {"销售数量", "销售金额", "销售毛利"}
        Dim SumCol As String = "商品编号"
        ' The summed-column list holds four fixed names followed by one name per warehouse item,
        ' so three warehouses give seven entries; these names match the warehouse columns added to
        ' Dt later.
        ReDim ColS(cmbck.Items.Count - 1 + 4)
        ColS(0) = "销售数量"
        ColS(1) = "销售金额"
        ColS(2) = "销售毛利"
        ColS(3) = "采购数量"
        For I = 0 To cmbck.Items.Count - 1
            ColS(I + 4) = cmbck.Items.Item(I).ToString()
        Next

        Dim SQLstr As String = ""

        Dim SQL_JH As String = ""
        Dim sqlXS As String = ""

        ' The grid is unbound before the query runs, so a failed query leaves it empty instead of
        ' showing old rows.
        DGV.DataSource = Nothing
        Cursor = Cursors.WaitCursor
        Try
            ' Returning inside Try still runs Finally, which restores the cursor and closes the
            ' prompt.
            If chkyw_ls.Checked = False And chkyw_pf.Checked = False Then
                MessageBox.Show("至少需要选择一种业务!")
                Return
            End If

            Prompt_Proc_Disp("软件正在处理，请稍等。。。")

            sqlXS = "select 库存动态表.商品编号,sum(库存动态表.数量) as 销售数量,sum(库存动态表.金额) as 销售金额,sum(库存动态表.成本金额) as 销售成本 "
            sqlXS &= " from  库存动态表   "

            '---包含弹出式找商品设置窗体的条件-----
            If Find_SP_Window_FLag Then
                ' A product filter string is taken only while the filter panel is shown, and the
                ' 新商品信息 join is added only when that string is not empty.
                SQLstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            End If
            If SQLstr <> "" Then
                sqlXS &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If

            sqlXS &= " where 库存动态表.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If SQLstr <> "" Then
                sqlXS &= " and  " & SQLstr
            End If

            ' The customer filter applies to the sales query only, and the supplier selector
            ' filters the purchase query at 183.
            If Uc_kh1.GetBh <> "" Then
                sqlXS &= " and  库存动态表.单位编号 ='" & Sql_Esc(Uc_kh1.GetBh) & "'"
            End If

            If chkyw_pf.Checked And chkyw_ls.Checked = True Then
                sqlXS &= " and 库存动态表.业务  in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.Lsd & "')"
            ElseIf chkyw_pf.Checked = True Then
                sqlXS &= " and 库存动态表.业务  in ('" & YwDj_Type.Pf_zsd & "')"

            ElseIf chkyw_ls.Checked = True Then
                sqlXS &= " and 库存动态表.业务  in ('" & YwDj_Type.Lsd & "')"
            End If
            ' "所有仓库" means no warehouse filter; warehouse, store and staff filters are applied
            ' only to sales, so purchase totals are not narrowed by them.
            If cmbck.Text <> "所有仓库" Then
                sqlXS &= " and 库存动态表.仓库='" & Sql_Esc(cmbck.Text) & "'"
            End If

            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                sqlXS &= " and  库存动态表.门店名称 ='" & Sql_Esc(cmbStoreName.Text) & "'"
            End If

            If cmbgh.Text <> "" Then
                sqlXS &= " and 库存动态表.工号='" & Sql_Esc(cmbgh.Text) & "'"
            End If

            If cmbywy.Text <> "" Then
                sqlXS &= " and 库存动态表.业务员='" & Sql_Esc(cmbywy.Text) & "'"
            End If
            ' The color and size conditions use unqualified column names and apply only while the
            ' filter panel is shown.
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then
                sqlXS = sqlXS & " and 颜色='" & Sql_Esc(UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then
                sqlXS = sqlXS & " and 尺码='" & Sql_Esc(UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            sqlXS &= " group by 库存动态表.商品编号"

            SQL_JH = "select 库存动态表.商品编号,sum(库存动态表.数量) as 采购数量,sum(库存动态表.金额) as 采购金额  "
            SQL_JH &= " from  库存动态表   "

            '---包含弹出式找商品设置窗体的条件-----
            If Find_SP_Window_FLag Then
                ' The filter string is fetched again with the same arguments, so the purchase
                ' query gets the same product conditions as the sales query.
                SQLstr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            End If
            If SQLstr <> "" Then
                SQL_JH &= " left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号"
            End If

            SQL_JH &= " where 库存动态表.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If SQLstr <> "" Then
                SQL_JH &= " and  " & SQLstr
            End If

            If Uc_Gys1.GetBh <> "" Then
                SQL_JH &= " and  库存动态表.单位编号 ='" & Sql_Esc(Uc_Gys1.GetBh) & "'"
            End If
            ' Purchases count only the Jh_zsd business type, whatever the sales checkboxes are set
            ' to.
            SQL_JH &= " and 库存动态表.业务  in ('" & YwDj_Type.Jh_zsd & "')"

            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then
                SQL_JH = SQL_JH & " and 颜色='" & Sql_Esc(UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then
                SQL_JH = SQL_JH & " and 尺码='" & Sql_Esc(UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            SQL_JH &= " group by 库存动态表.商品编号"

            Dim SQL_MX As String = ""
            ' The left join keeps every product that has sales in the range, and products with no
            ' purchases get null purchase columns.
            SQL_MX = "select  xsmx.*,cgmx.采购数量,cgmx.采购金额  from  (" & sqlXS & ") xsmx left join (" & SQL_JH & ") cgmx  on xsmx.商品编号=cgmx.商品编号"

            Dim SQL_XS_Sp As String = ""

            Dim yskz As String = UC_find_windows_sp1.Cmbys.Text
            If yskz = "" Or Not Find_SP_Window_FLag Then yskz = "所有"
            Dim cmkz As String = UC_find_windows_sp1.cmbcm.Text
            If cmkz = "" Or Not Find_SP_Window_FLag Then cmkz = "所有"
            ' Color and size are literal columns holding the chosen filter value, or "所有" when
            ' none applies, not per-row data; the stock lookup later reads them. Sales figures are
            ' multiplied by -1 here to flip their sign.
            SQL_XS_Sp = "select  [新商品信息].[商品编号],[新商品信息].[条形码],[新商品信息].[商品名称] ,'" & Sql_Esc(yskz) & "' as 颜色 ,'" & Sql_Esc(cmkz) & "' as 尺码 ,[新商品信息].[类别],[新商品信息].[单位],mx.采购数量,mx.采购金额,mx.销售数量*-1 as 销售数量,mx.销售金额*-1 as 销售金额,销售成本*-1 as 销售成本 "

            SQL_XS_Sp = SQL_XS_Sp & " from  (" & SQL_MX & ") mx left join 新商品信息  on mx.商品编号=新商品信息.商品编号"

            Dim SQL_cx As String = ""
            ' With the filter panel shown and a supplier chosen, the inner join on wj进货单价 keeps
            ' only products that have a price record for that supplier.
            If Find_SP_Window_FLag = True And Uc_Gys1.GetBh <> "" Then
                SQL_cx = "select sp.商品编号,sp.[条形码],sp.[商品名称] ,'" & Sql_Esc(yskz) & "' as 颜色 ,'" & Sql_Esc(cmkz) & "' as 尺码,sp.[类别],sp.[单位],sp.采购数量,sp.采购金额,sp.销售数量,sp.销售金额,sp.销售成本 "
                SQL_cx = SQL_cx & " from wj进货单价 jhdj  INNER JOIN  (" & SQL_XS_Sp & ") as sp on jhdj.商品编号=sp.商品编号"
                SQL_cx = SQL_cx & " where jhdj.供应商编号='" & Sql_Esc(Uc_Gys1.GetBh) & "'"
                If Phb_Flag Then
                    SQL_cx &= " order by sp.销售数量 desc "
                Else
                    SQL_cx &= " order by sp.商品编号 "
                End If
            Else
                SQL_cx = SQL_XS_Sp
                If Phb_Flag Then
                    ' mx.销售数量 is the value before it is multiplied by -1, so ascending order on it
                    ' matches descending order on the displayed sales quantity.
                    SQL_cx &= " order by mx.销售数量  "
                Else
                    SQL_cx &= " order by mx.商品编号 "
                End If
            End If
            ' The reader filled here is closed in Finally, including when loading or the later
            ' steps throw.
            CNmain.RunSql(SQL_cx, Rd)

            Dt = New DataTable
            Dt.Load(Rd)
            ' The row-number column is moved to position 0 so it appears first in the grid.
            Dt.Columns.Add("序号", GetType(System.Int32)).SetOrdinal(0)
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            Dt.Columns.Add("毛利率", GetType(Decimal))
            Dt.Columns.Add("日均数量", GetType(Decimal))
            Dt.Columns.Add("日均金额", GetType(Decimal))
            Dt.Columns.Add("平均售价", GetType(Decimal))
            For I = 0 To cmbck.Items.Count - 1
                Dt.Columns.Add(cmbck.Items.Item(I).ToString(), GetType(Decimal))
            Next
            Dim Spclass As New Class_SP
            ' The day count includes both end dates: a range from the 1st to the 31st gives a
            ' difference of 30, plus 1, which is 31.
            Dim RiQty As Integer = CInt(DateDiff(DateInterval.Day, DTPrq1.Value, DTPrq2.Value) + 1)
            '----计算关联库存数------------
            For I = 0 To Dt.Rows.Count - 1
                Dt.Rows(I).Item("序号") = I + 1
                ' Gross profit is sales amount minus cost, for example 1200 − 900 = 300.
                Dt.Rows(I).Item("销售毛利") = Dt.Rows(I).Item("销售金额") - Dt.Rows(I).Item("销售成本")
                Dt.Rows(I).Item("毛利率") = Cmp_Mll(CDec(Dt.Rows(I).Item("销售金额")), CDec(Dt.Rows(I).Item("销售毛利")))
                ' A zero or negative day count, as when the end date is before the start date, is
                ' replaced by 1 so the division cannot fail.
                Dt.Rows(I).Item("日均数量") = Dt.Rows(I).Item("销售数量") / IIf(RiQty <= 0, 1, RiQty)
                Dt.Rows(I).Item("日均金额") = Dt.Rows(I).Item("销售金额") / IIf(RiQty <= 0, 1, RiQty)
                ' The average price is amount divided by quantity, for example 500 / 20 = 25; a
                ' quantity of 0 divides by 1 and gives the amount itself.
                Dt.Rows(I).Item("平均售价") = Dt.Rows(I).Item("销售金额") / IIf(Dt.Rows(I).Item("销售数量") = 0, 1, Dt.Rows(I).Item("销售数量"))


                ' Stock is looked up once per product and per warehouse only when the checkbox is
                ' ticked; otherwise those columns stay empty and Check_Qx hides them.
                If chkdisp_kcsl.Checked = True Then
                    For J = 0 To cmbck.Items.Count - 1
                        Dt.Rows(I).Item(cmbck.Items.Item(J).ToString()) = Spclass.Get_SP_KCSL(Dt.Rows(I).Item("商品编号").ToString(), Dt.Rows(I).Item("颜色").ToString(), Dt.Rows(I).Item("尺码").ToString(), cmbck.Items.Item(J).ToString())
                    Next
                End If
            Next

            ' The grid helper is reused across runs: it sums the ColS columns into a total row
            ' labelled in the product-code column, then binds Dt to DGV.
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = SumCol
            CLass_Dgv.T_Sumcol_hjcols = ColS
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()

            '-----最后一行的毛利率计算不能用平均-----
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(CDec(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value), CDec(DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value))

            ' Permissions are applied after binding, because the grid columns exist only once the
            ' table is bound.
            Check_Qx()
        Catch ex As Exception
            Prompt_Proc_Close()

            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Rd) = False Then
                Rd.Close()
            End If
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    ''' <summary>
    ''' The cost, profit and margin columns and the warehouse stock columns are passed to
    ''' Set_DGV_YgQx, and the stock columns are hidden when the stock checkbox is cleared.
    ''' </summary>
    Private Sub Check_Qx()
        Dim ColS() As String = {"销售成本", "销售毛利", "毛利率"}
        Dim CmCol() As String
        ReDim CmCol(cmbck.Items.Count - 1)
        For I = 0 To cmbck.Items.Count - 1
            CmCol(I) = cmbck.Items.Item(I).ToString()
        Next
        Set_DGV_YgQx(DGV, ColS, CmCol)
        If chkdisp_kcsl.Checked = False Then
            For I = 0 To cmbck.Items.Count - 1
                DGV.Columns(cmbck.Items.Item(I).ToString()).Visible = False
            Next
        End If
    End Sub
    Private Sub BtnDgvSet_Click(sender As System.Object, e As System.EventArgs) Handles BtnDgvSet.Click
        Dim DgvMenu As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        DgvMenu.Left = MousePosition.X
        DgvMenu.Top = MousePosition.Y
        DgvMenu.ShowDialog()
        DgvMenu.Dispose()
        ' Permissions are applied again after the column menu closes, because the menu may have
        ' changed which columns are visible.
        Check_Qx()
    End Sub
    Private Sub Btnclose_Click(sender As System.Object, e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The detail form opens with every filter copied from this form; a double-click on the total
    ''' row or on no row opens it without a product code.
    ''' </summary>
    Private Sub lookmx()
        Dim Mxbh_St As String = ""
        If IsNothing(DGV.CurrentRow) = True OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then
            Mxbh_St = ""
        Else
            Mxbh_St = DGV.CurrentRow.Cells("商品编号").Value.ToString()
        End If

        Dim X As New frmreport_spxsmxb
        If X Is Nothing OrElse X.IsDisposed Then
            Return
        End If
        ' The form is shown before its controls are filled, and Find_sp runs last so the query
        ' sees every copied value.
        X.Show()
        Copy_UC_find_windows_sp(UC_find_windows_sp1, X.UC_find_windows_sp1)
        X.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag_SetAndRet
        If Mxbh_St <> "" Then
            X.UC_find_windows_sp1.Txtspbh.Text = Mxbh_St
            ' When a product row is selected, its code goes into the detail form's filter and the
            ' panel is forced on, so that code is used as a condition.
            X.Find_SP_Window_FLag_SetAndRet = True
        End If
        X.Uc_Gys1.SetBh(Uc_Gys1.GetBh)
        X.Uc_kh1.SetBh(Uc_kh1.GetBh)
        X.cmbgh.Text = cmbgh.Text
        X.cmbywy.Text = cmbywy.Text
        X.DTPrq1.Value = DTPrq1.Value
        X.DTPrq2.Value = DTPrq2.Value
        X.cmbck.Text = cmbck.Text
        X.cmbStoreName.Text = cmbStoreName.Text
        X.chkyw_ls.Checked = chkyw_ls.Checked
        X.chkyw_pf.Checked = chkyw_pf.Checked
        X.Find_sp()
    End Sub
    Private Sub btnlook_Click(sender As System.Object, e As System.EventArgs) Handles Btnlookmx.Click
        lookmx()
    End Sub
    Private Sub DGV_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        lookmx()
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
    Private Sub DGV_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub
    ''' <summary>
    ''' Single quotes are doubled so a value such as a'b is written as a''b inside the quoted SQL
    ''' literals.
    ''' </summary>
    Private Function Sql_Esc(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Class
