' Shows a read-only grid of reminder counts. Each row pairs a fixed label with a count(*) result
' from the main connection. The rows come from one pass of DGV_LoadData, which gates some rows on
' user permissions and, for most document counts, filters by the store chosen in cmbStoreName. The
' detail button, or a double-click on the grid, matches the selected row's label against the same
' literal strings and opens the matching search form with its filters preset. Two checkboxes save
' their settings as soon as they change. Option Compare Text makes every string comparison in this
' file, including those label matches and the "所有门店" checks, case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports System.Data.OleDb
Imports WindowsApplication1.MyDB
Imports WindowsApplication1.MyYgxx
Imports WindowsApplication1.MyVal

Public Class FrmStart_Promt
    ''' <summary>
    ''' Holds the grid's rows. Dgv_Init replaces it on every load, so a refresh never keeps rows
    ''' from the previous run.
    ''' </summary>
    Private DT As New DataTable
    Private dr As DataRow
    ''' <summary>
    ''' SQL text shared by all the queries in DGV_LoadData. Each block overwrites it before running,
    ''' so the blocks must keep assigning rather than appending at their start.
    ''' </summary>
    Private Strsql As String = ""

    Public Sub New()
        InitializeComponent()
        SetIcon(Me)
    End Sub

    Private Sub FrmStart_Promt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the store list first, so the presence check below runs against the loaded items.
        Fill_StoreName(cmbStoreName, True, False, True)
        ' If the current store is not among the loaded items, it is added so that assigning Text
        ' below still shows a matching entry.
        If Check_CMB_samp_strval(cmbStoreName, OC_Curr_StoreName) = False Then
            cmbStoreName.Items.Add(OC_Curr_StoreName)
        End If
        cmbStoreName.Text = OC_Curr_StoreName
        ' Assigning Checked raises CheckedChanged whenever this changes the box's state, which
        ' writes the same stored value straight back.
        ChkAuto_Open_ywtx.Checked = IIf(LOC_Int_Auto_Open_ywtx = 1, True, False)

        chkonly_disp_zrck_my.Checked = IIf(LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my = 1, True, False)
        ' Runs last, so the store filter and the transfer-mode checkbox already hold their saved
        ' values when the counts are queried.
        DGV_LoadData()
    End Sub

    ''' <summary>
    ''' Builds a fresh two-column table and binds it before setting widths, because DGV.Columns only
    ''' holds these columns after DataSource is set.
    ''' </summary>
    Private Sub Dgv_Init()
        DT = New DataTable
        DT.Columns.Add("项目名称", GetType(String))
        DT.Columns.Add("数量", GetType(Integer))

        DGV.DataSource = DT
        DGV.Columns("项目名称").Width = 400
        DGV.Columns("数量").Width = 80


        DGV.Columns("项目名称").ReadOnly = True
        DGV.Columns("数量").ReadOnly = True

        DGV.Columns("数量").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV.Columns("数量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Adds one row per query, in a fixed order, to the table built by Dgv_Init. Each query returns
    ''' a single row with column hjsl, so one Read is enough. A failing query is caught and ends the
    ''' load, and the rows added before it stay in the grid.
    ''' </summary>
    Private Sub DGV_LoadData()
        Dim MyReader As OleDbDataReader = Nothing
        Try
            Dgv_Init()

            Dim strsql_qtyx As String
            Dim strsql_bm As String

            If MyReader Is Nothing = False Then MyReader.Close()
            ' Both stock rows appear only when the user holds the "查看商品库存" permission, so the grid
            ' can have two fewer rows.
            If OC_Check_Ygqx("查看商品库存", False, "") = True Then
                Strsql = "select count(*) as hjsl  from 新商品信息 "
                ' Counts products whose quantity is below their lower limit. Example: limit 10,
                ' quantity 7 gives 3 > 0, so the product is counted.
                Strsql = Strsql + " where 新商品信息.库存下限-新商品信息.数量>0"
                If MyReader Is Nothing = False Then MyReader.Close()
                CNmain.RunSql(Strsql, MyReader)
                MyReader.Read()

                dr = DT.NewRow()
                dr("项目名称") = "【库存数量】低于设定的下限的商品种类"
                dr("数量") = MyReader("hjsl")
                DT.Rows.Add(dr)

                ' Sums the quantities on pending purchase detail lines per product, giving one row
                ' per product number.
                strsql_bm = "select 商品编号,sum(数量) as 预订数量  from 进货待审核单明细表 "
                strsql_bm = strsql_bm + " group by 商品编号"

                Strsql = "select count(*) as hjsl  from 新商品信息 left join (" + strsql_bm + ") jhyd on 新商品信息.商品编号=jhyd.商品编号 "
                ' With the left join, a product with no pending lines gets a null 预订数量, and the
                ' first test then yields null. The second branch catches that case. Example: limit
                ' 10, quantity 7, pending 5 gives -2 and is not counted. The same product with no
                ' pending lines is counted.
                Strsql = Strsql + " where (新商品信息.库存下限-新商品信息.数量-jhyd.预订数量>0 or (jhyd.预订数量 is null and 新商品信息.库存下限-新商品信息.数量>0))"
                If MyReader Is Nothing = False Then MyReader.Close()
                CNmain.RunSql(Strsql, MyReader)
                MyReader.Read()

                dr = DT.NewRow()
                dr("项目名称") = "【库存数量+待审核的进货数】低于设定的下限的商品种类"
                dr("数量") = MyReader("hjsl")
                DT.Rows.Add(dr)

            End If

            ' The pending purchase and wholesale counts read header tables, so each document is
            ' counted once directly.
            Strsql = "select count(*) as hjsl  from 进货待审核单总表 "
            ' Only documents whose 作废 value equals YwDj_Zt.YXDJ are counted. The same condition
            ' recurs in the later document queries.
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            ' An empty store or "所有门店" skips the store filter. Otherwise the name is embedded with
            ' each single quote doubled, so it stays one SQL literal.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "进货待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select count(*) as hjsl  from 批发待审核单总表 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "批发待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            ' These pending tables are read with distinct document numbers and counted in an outer
            ' query, so a document with three lines counts as 1 rather than 3.
            Strsql = "select distinct 单据编号 from 盘点待审核单 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If
            Strsql = "select count(*) as hjsl from (" + Strsql + ") as dj "

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "盘点待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)


            Strsql = "select distinct 单据编号 from 报损待审核单 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If
            Strsql = "select count(*) as hjsl from (" + Strsql + ") as dj "

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "报损待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select distinct 单据编号 from 报溢待审核单 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If
            Strsql = "select count(*) as hjsl from (" + Strsql + ") as dj "

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "报溢待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select distinct 单据编号 from 调拨待审核单 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If
            Strsql = "select count(*) as hjsl from (" + Strsql + ") as dj "

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "调拨待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)


            Strsql = "select distinct 单据编号 from 转仓待审核单 "
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                ' In this mode, transfers are matched by destination warehouse. That is any
                ' warehouse listed in 仓库信息 under the chosen store, not the document's own store
                ' field.
                If chkonly_disp_zrck_my.Checked Then
                    strsql_qtyx = "select 名称 as 转入仓库 from 仓库信息 where 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
                    Strsql = Strsql + " and 转入仓库 in (" + strsql_qtyx + ")"
                Else
                    Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
                End If
            End If

            Strsql = "select count(*) as hjsl from (" + Strsql + ") as dj "

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "转仓待审核单据数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)


            ' The member counts ignore the store filter.
            Strsql = "select count(*) as hjsl  from 会员信息 "
            Strsql = Strsql + " where 零售未付欠款>0"
            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "有零售欠款的会员个数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select count(*) as hjsl  from 会员信息 "
            ' Encodes month and day as month*100+day on both sides. Example: March 5 becomes 305
            ' and matches members stored with month 3 and day 5.
            Strsql = Strsql + " where 出生日期月*100+出生日期日=" + CStr((Now.Month * 100) + Now.Day)
            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "当天生日的会员个数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select count(*) as hjsl  from 进货总表 "
            ' Counts purchase documents whose payment deadline is before the current time,
            ' formatted with OC_format_DateTime, and whose payable amount is not zero.
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'" + " and 付款期限<###" + Now.ToString(OC_format_DateTime) + "### and 应付款<>0"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "供应商超期未结清的进货单数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            Strsql = "select count(*) as hjsl  from 批发总表 "
            ' The same overdue test for wholesale documents, using the collection deadline and the
            ' receivable amount.
            Strsql = Strsql + " where 作废 = '" + YwDj_Zt.YXDJ + "'" + " and 收款期限<###" + Now.ToString(OC_format_DateTime) + "### and 应收款<>0"
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                Strsql = Strsql + " and 门店名称='" + cmbStoreName.Text.Replace("'", "''") + "'"
            End If

            If MyReader Is Nothing = False Then MyReader.Close()
            CNmain.RunSql(Strsql, MyReader)
            MyReader.Read()

            dr = DT.NewRow()
            dr("项目名称") = "客户超期未结清的批发单数"
            dr("数量") = MyReader("hjsl")
            DT.Rows.Add(dr)

            ' This row appears only with the "查看客户" permission. It is last, so its absence shifts
            ' no other row.
            If OC_Check_Ygqx("查看客户", False, "") = True Then
                Strsql = "select count(*) as hjsl  from 客户信息 "
                ' Outstanding balance is the total minus amounts received, prepaid and rounded
                ' off. A customer counts when that balance exceeds their debt ceiling.
                Strsql = Strsql + " where 总金额-已收款-已预收-总去零>欠款上限"
                If MyReader Is Nothing = False Then MyReader.Close()
                CNmain.RunSql(Strsql, MyReader)
                MyReader.Read()

                dr = DT.NewRow()
                dr("项目名称") = "累计欠款超出上限的客户数"
                dr("数量") = MyReader("hjsl")
                DT.Rows.Add(dr)

            End If


        Catch ex As Exception
        Finally
            ' Closes whichever reader the last executed query left open, whether the load finished
            ' or failed.
            If MyReader Is Nothing = False Then MyReader.Close()
        End Try
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        ' Rebuilds every count with the current store and transfer-mode settings.
        DGV_LoadData()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        ' Passes the grid plus a key built from the form and grid names, and the print form uses
        ' the grid as passed.
        Dim OpenF As New frmprndgv(DGV, Me.Name + "." + DGV.Name, "业务提醒", "")
        If OpenF Is Nothing OrElse OpenF.IsDisposed Then
            Exit Sub
        End If
        With OpenF
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Private Sub btnlookmx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlookmx.Click
        If DGV.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' The label is the dispatch key. Any change to a label text in DGV_LoadData must be
        ' mirrored in the branches below, or that row opens nothing.
        Dim dwmc As String = DGV.CurrentRow.Cells("项目名称").Value.ToString

        If dwmc = "【库存数量】低于设定的下限的商品种类" Then
            Dim OpenF As New frmreport_kcbj
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            ' Each branch shows the form before setting its filters and searching, so these
            ' assignments come after whatever the form sets up when it is shown.
            OpenF.Show()
            OpenF.Find_sp()

        ElseIf dwmc = "【库存数量+待审核的进货数】低于设定的下限的商品种类" Then
            Dim OpenF As New frmreport_kcbj
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            ' Turns on the pending-purchase option so the listed products match the second stock
            ' row's count.
            OpenF.chkjhyd.Checked = True
            OpenF.Find_sp()

        ElseIf dwmc = "进货待审核单据数" Then
            Dim OpenF As New Frmjh_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            ' The widest date range keeps dates from narrowing the search, matching the counts,
            ' which have no date condition.
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            ' Passes the store text unchanged, so an empty store or "所有门店" reaches the search form
            ' as well.
            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "批发待审核单据数" Then
            Dim OpenF As New frmpf_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "盘点待审核单据数" Then
            Dim OpenF As New FrmKcpd_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "调拨待审核单据数" Then
            Dim OpenF As New frmkcdb_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "转仓待审核单据数" Then
            Dim OpenF As New frmkczc_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            ' Copies the destination-warehouse mode so the listed transfers match the count
            ' computed under the same setting.
            OpenF.chkonly_disp_zrck_my.Checked = Me.chkonly_disp_zrck_my.Checked

            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "报损待审核单据数" Then
            Dim OpenF As New frmkcbs_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "报溢待审核单据数" Then
            Dim OpenF As New frmkcby_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date
            OpenF.optdjtype_ydd.Checked = True

            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "有零售欠款的会员个数" Then
            Dim OpenF As New frmhyxx_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            ' Sets the state flag before choosing the unpaid-retail-debt condition and searching.
            OpenF.Disp_State_Flag = True
            OpenF.cmbstate_lsqkwf.Text = "大于0"


            OpenF.Find_hy("sql", "")
        ElseIf dwmc = "当天生日的会员个数" Then
            Dim OpenF As New frmhyxx_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.chkfindsr.Checked = True
            ' Start and end of the birthday range are both today, mirroring the month*100+day
            ' match used for the count.
            OpenF.NUDsr_month_start.Value = Now.Month
            OpenF.NUDsr_day_start.Value = Now.Day
            OpenF.NUDsr_month_end.Value = Now.Month
            OpenF.NUDsr_day_end.Value = Now.Day

            OpenF.Find_hy("sql", "")
        ElseIf dwmc = "供应商超期未结清的进货单数" Then
            Dim OpenF As New Frmjh_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date

            OpenF.Optdispmode_dj.Checked = True
            ' Selects the overdue-and-unsettled condition that corresponds to the deadline and
            ' nonzero-payable test in the count query.
            OpenF.cmbqk.Text = "未结清且超出了欠款期限"
            OpenF.chkzt_ZFDJ.Checked = False
            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "客户超期未结清的批发单数" Then
            Dim OpenF As New frmpf_find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            OpenF.DTPrq1.Value = OC_Min_Date
            OpenF.DTPrq2.Value = OC_Max_Date

            OpenF.Optdispmode_dj.Checked = True
            OpenF.cmbqk.Text = "未结清且超出了欠款期限"
            OpenF.chkzt_ZFDJ.Checked = False
            OpenF.cmbStoreName.Text = Me.cmbStoreName.Text
            OpenF.Find_sp("sql", "")

        ElseIf dwmc = "累计欠款超出上限的客户数" Then
            Dim OpenF As New frmkh_Find
            If OpenF Is Nothing OrElse OpenF.IsDisposed Then
                Exit Sub
            End If

            OpenF.Show()
            ' Selects the over-the-ceiling condition that corresponds to the balance test in the
            ' count query.
            OpenF.cmbqk.Text = "未结清且超出了欠款上限"

            OpenF.Find_kh("sql", "")

        End If
    End Sub

    Private Sub DGV_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        ' Reuses the button handler, which reads only DGV.CurrentRow, so passing Nothing for the
        ' event arguments has no effect.
        btnlookmx_Click(Me, Nothing)
    End Sub

    Private Sub ChkAuto_Open_ywtx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAuto_Open_ywtx.CheckedChanged
        ' Updates the shared setting and saves it under its parameter name at once. Load reads
        ' this setting to set the box on the next opening.
        LOC_Int_Auto_Open_ywtx = IIf(ChkAuto_Open_ywtx.Checked = True, 1, 0)
        write_gsxx_simp_para("进入软件后自动打开业务提醒窗口", LOC_Int_Auto_Open_ywtx.ToString)
    End Sub

    Private Sub chkonly_disp_zrck_my_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkonly_disp_zrck_my.CheckedChanged
        ' Saves the transfer-mode setting at once but does not reload the grid. The transfer count
        ' reflects the new mode only after the next refresh.
        LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my = IIf(chkonly_disp_zrck_my.Checked = True, 1, 0)
        write_gsxx_simp_para("进入软件后自动打开业务提醒_转仓记录仅显示转入当前门店的", LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my.ToString)

    End Sub

End Class
