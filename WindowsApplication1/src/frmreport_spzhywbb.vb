' Builds an item report for a date range: for each item, colour and size that had any of six
' movement types, it shows sales, purchase and stock-count totals and the current stock. Find_sp
' assembles all of this as a single nested SQL query. Three grouped subqueries over 库存动态表 are
' left-joined onto a distinct list of item, colour and size rows, and the result is then joined to
' stock held in spyscmb. Class_SQLRD_DT_DGV loads the result into DGV and adds a total row.
' Whether the item filter panel is shown lives in Find_SP_Window_FLag and is changed through
' Find_SP_Window_FLag_SetAndRet, so the layout stays in step with it.
Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx.Mdl_相关函数_员工
Public Class frmreport_spzhywbb
    ''' <summary>
    ''' Shared by Find_sp, which fills the grid through it, and by the header-click handler, which
    ''' sorts through it.
    ''' </summary>
    Private CLass_Dgv As Class_SQLRD_DT_DGV = New Class_SQLRD_DT_DGV
    Dim Dt As DataTable = New DataTable
    ''' <summary>
    ''' True while the item filter panel is shown; Find_sp reads the panel's SQL, colour and size
    ''' criteria only when this is True.
    ''' </summary>
    Private Find_SP_Window_FLag As Boolean = False
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Call SetIcon(Me)

        ' The permission check runs before the form is shown; when it fails the constructor closes
        ' the form and stops.
        If Not OC_Check_Ygqx("报表_商品综合业务报表", True, "") Then
            Me.Close()
            Exit Sub
        End If


    End Sub
    Private Sub me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Assigning the current value through the property runs Find_SP_Windows_Disp, so at first
        ' display the button text and panel height match the flag.
        Me.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag

    End Sub
    Private Sub btnfind_sp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfind_sp.Click
        ' Each click flips the flag, and the setter redraws the panel.
        Me.Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            Find_SP_Window_FLag = value
            ' The setter redraws on every assignment, even when the value does not change.
            Find_SP_Windows_Disp()
        End Set
    End Property
    
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize

        ' The height is only tied to the filter control while it is visible; when hidden,
        ' Find_SP_Windows_Disp sets the panel to pandj.Height instead.
        If Find_SP_Window_FLag Then
            Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top
        End If

    End Sub
    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            Me.btnfind_sp.Text = "增加商品筛选条件▼"
            Me.UC_find_windows_sp1.Visible = False
            Pan_find.Height = pandj.Height
        Else
            Me.btnfind_sp.Text = "隐藏商品筛选条件▲"
            Me.UC_find_windows_sp1.Visible = True
            Pan_find.Height = (UC_find_windows_sp1.Top + UC_find_windows_sp1.Height)
        End If
    End Sub
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The range defaults to the current month, using the module's start-of-month and
        ' end-of-month values.
        Me.DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        Me.DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Mdl_填充.Fill_Ck(cmbck, Mdl_全局变量.YwDj_Type.Bs_zsd, True, True, True)
        Uc_Gys1.Fill_Val(False, Me.BtnFind)
        Call Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        Me.UC_find_windows_sp1.Panyscm.Visible = True
        Mdl_填充.Fill_StoreName(cmbStoreName, True, True, True)


    End Sub
    
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click

        Dim pfrm As frmprndgv = New frmprndgv(Me.DGV, Get_Tab_Dgv_Name, "商品综合业务报表", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If pfrm Is Nothing OrElse pfrm.IsDisposed Then
            Exit Sub
        End If
        
        pfrm.ShowDialog()
        pfrm.Dispose()

    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    Private Function Sql_Text(ByVal value As String) As String
        ' Doubles each single quote so user text stays inside a SQL string literal: O'Neil becomes
        ' O''Neil.
        Return Replace(value, "'", "''")
    End Function
    Public Sub Find_sp()
        Dim Sumcol_text As String = "商品名称"
        ' These eight columns are summed into the total row that OC_DT_Add_SumRow adds, and the
        ' 商品名称 column carries the total label.
        Dim SumCol_hjcols() As String = {"库存数量", "库存金额", "销售数量", "销售金额", "采购数量", "采购金额", "盘点数量", "盘点金额"}
        Dim sql As String = ""
        Dim SQLreader As OleDb.OleDbDataReader = Nothing
        Cursor = Cursors.WaitCursor

        Try
            Dim findstr_sp As String = ""

            If Me.Find_SP_Window_FLag Then
                ' The panel's SQL condition also receives the store and warehouse choices, and it
                ' is requested only while the panel is shown.
                sql = UC_find_windows_sp1.Get_SQLstr(Me.cmbStoreName.Text, Me.cmbck.Text)
            End If

            ' Builds an item-number subquery from three cases: panel condition and supplier
            ' together (items priced by that supplier that also match the condition), condition
            ' only, or supplier only. When neither is set it stays empty and items are not
            ' restricted.
            If sql <> "" And Uc_Gys1.GetBh <> "" Then
                findstr_sp = " select wj进货单价.商品编号 from wj进货单价 left join  新商品信息 on wj进货单价.商品编号=新商品信息.商品编号"
                findstr_sp = findstr_sp & " where   wj进货单价.供应商编号='" & Sql_Text(Uc_Gys1.GetBh) & "'"
                findstr_sp = findstr_sp & " and  (" & sql & ")"
            ElseIf sql <> "" Then
                findstr_sp = " select 商品编号 from 新商品信息 "
                findstr_sp = findstr_sp & " where  (" & sql & ")"
            ElseIf Uc_Gys1.GetBh <> "" Then
                findstr_sp = " select wj进货单价.商品编号 from wj进货单价 "
                findstr_sp = findstr_sp & " where   wj进货单价.供应商编号='" & Sql_Text(Uc_Gys1.GetBh) & "'"
            End If

            ' Negates the summed quantity and amount, so a movement of -3 becomes 销售数量 3. The
            ' three business types listed below count as sales.
            Dim str_xssl As String = "select 库存动态表.商品编号,sum(数量*-1) as 销售数量,sum(金额*-1) as 销售金额  from 库存动态表  "
            str_xssl = str_xssl & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            str_xssl = str_xssl & " and [业务] in ('" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.Lsd & "','" & YwDj_Type.pf_cjtzd & "')"

            ' "所有仓库" means no warehouse restriction, and Option Compare Text makes this comparison
            ' ignore case.
            If Me.cmbck.Text <> "所有仓库" Then
                str_xssl = str_xssl & " and [仓库]='" & Sql_Text(cmbck.Text) & "'"
            End If
            ' An empty store box and "所有门店" both mean no store restriction.
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                str_xssl = str_xssl & " and  门店名称 ='" & Sql_Text(Me.cmbStoreName.Text) & "'"
            End If
            If findstr_sp <> "" Then
                str_xssl = str_xssl & " and 商品编号 in (" & findstr_sp & ")"
            End If
            ' Colour, size and the other item criteria apply only while the filter panel is shown.
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.Cmbys.Text <> "" Then
                str_xssl = str_xssl & " and 库存动态表.颜色='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                str_xssl = str_xssl & " and 库存动态表.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            ' Grouping is by item only, so each subquery gives one total per item across colours
            ' and sizes, unless the colour or size filters above narrow it.
            str_xssl = str_xssl & " group by 商品编号"

            ' The purchase totals keep the stored sign and cover the two purchase business types.
            Dim str_cgsl As String = "select 库存动态表.商品编号,sum(数量) as 采购数量,sum(金额) as 采购金额  from 库存动态表   "
            str_cgsl = str_cgsl & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            str_cgsl = str_cgsl & " and [业务] in ('" & YwDj_Type.Jh_zsd & "','" & YwDj_Type.Jh_cjtzd & "')"

            If Me.cmbck.Text <> "所有仓库" Then
                str_cgsl = str_cgsl & " and [仓库]='" & Sql_Text(cmbck.Text) & "'"
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                str_cgsl = str_cgsl & " and  门店名称 ='" & Sql_Text(Me.cmbStoreName.Text) & "'"
            End If
            If findstr_sp <> "" Then
                str_cgsl = str_cgsl & " and 商品编号 in (" & findstr_sp & ")"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.Cmbys.Text <> "" Then
                str_cgsl = str_cgsl & " and 库存动态表.颜色='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                str_cgsl = str_cgsl & " and 库存动态表.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            str_cgsl = str_cgsl & " group by 商品编号"

            ' The stock-count totals cover the single count business type.
            Dim str_pdsl As String = "select 库存动态表.商品编号,sum(数量) as 盘点数量,sum(金额) as 盘点金额  from 库存动态表   "
            str_pdsl = str_pdsl & " where [日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            str_pdsl = str_pdsl & " and [业务] ='" & YwDj_Type.Pd_zsd & "'"

            If Me.cmbck.Text <> "所有仓库" Then
                str_pdsl = str_pdsl & " and [仓库]='" & Sql_Text(cmbck.Text) & "'"
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                str_pdsl = str_pdsl & " and  门店名称 ='" & Sql_Text(Me.cmbStoreName.Text) & "'"
            End If
            If findstr_sp <> "" Then
                str_pdsl = str_pdsl & " and 商品编号 in (" & findstr_sp & ")"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.Cmbys.Text <> "" Then
                str_pdsl = str_pdsl & " and 库存动态表.颜色='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                str_pdsl = str_pdsl & " and 库存动态表.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            str_pdsl = str_pdsl & " group by 商品编号"


            ' The base rows are the distinct item, colour and size combinations moved in the
            ' range. The stock columns selected here are dropped at the final column list and
            ' taken from spyscmb instead.
            Dim strsp As String = "select distinct 新商品信息.商品编号, 新商品信息.条形码,新商品信息.商品名称,dtp.颜色,dtp.尺码,新商品信息.类别,新商品信息.单位,新商品信息.零售价,新商品信息.进货价,新商品信息.最后进货时间,新商品信息.最后进货价,新商品信息.成本单价,新商品信息.数量 as 库存数量,新商品信息.成本单价*新商品信息.数量 as 库存金额 "
            strsp = strsp & " from 库存动态表 dtp left join 新商品信息 on dtp.商品编号 = 新商品信息.商品编号 "
            strsp = strsp & " where dtp.[日期] between ###" & Me.DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & Me.DTPrq2.Value.ToString(OC_format_DateTime) & "###"

            If Me.cmbck.Text <> "所有仓库" Then
                strsp = strsp & " and dtp.[仓库]='" & Sql_Text(cmbck.Text) & "'"
            End If
            If Me.cmbStoreName.Text <> "" And Me.cmbStoreName.Text <> "所有门店" Then
                strsp = strsp & " and  dtp.门店名称 ='" & Sql_Text(Me.cmbStoreName.Text) & "'"
            End If

            ' These six business types are the union of the types in the three subqueries, so
            ' every base row can match at least one of them.
            strsp = strsp & " and dtp.[业务] in ('" & YwDj_Type.Pd_zsd & "','" & YwDj_Type.Lsd & "','" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "','" & YwDj_Type.Jh_zsd & "','" & YwDj_Type.Jh_cjtzd & "')"

            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.Cmbys.Text <> "" Then
                strsp = strsp & " and dtp.颜色='" & Sql_Text(Me.UC_find_windows_sp1.Cmbys.Text) & "'"
            End If
            If Find_SP_Window_FLag AndAlso Me.UC_find_windows_sp1.cmbcm.Text <> "" Then
                strsp = strsp & " and dtp.尺码='" & Sql_Text(Me.UC_find_windows_sp1.cmbcm.Text) & "'"
            End If
            If findstr_sp <> "" Then
                strsp = strsp & " and dtp.商品编号 in  (" & findstr_sp & ")"
            End If


            ' Each left join keeps every base row; a total stays null where the item had no
            ' movement of that kind.
            Dim str_tj_xssl As String = "select sp.*,xs.销售数量,xs.销售金额 "
            str_tj_xssl = str_tj_xssl & " from (" & strsp & ") sp left join (" & str_xssl & ") xs on sp.商品编号=xs.商品编号"

            Dim str_tj_jhsl As String = "select sp.*,jh.采购数量,jh.采购金额 "
            str_tj_jhsl = str_tj_jhsl & " from (" & str_tj_xssl & ") sp left join (" & str_cgsl & ") jh on sp.商品编号=jh.商品编号"

            ' Because the joins match on 商品编号 only, every colour and size row of one item carries
            ' the same item-wide totals.
            Dim str_tj_pdsl As String = "select sp.商品编号,sp.条形码,sp.商品名称,sp.颜色,sp.尺码,sp.类别,sp.单位,sp.零售价 ,sp.销售数量,sp.销售金额,sp.采购数量,sp.采购金额,pd.盘点数量,pd.盘点金额,sp.最后进货时间,sp.进货价,sp.最后进货价,sp.成本单价 "
            str_tj_pdsl = str_tj_pdsl & " from (" & str_tj_jhsl & ") sp left join (" & str_pdsl & ") pd on sp.商品编号=pd.商品编号"

            Dim sumsql As String = ""

            If Me.cmbck.Text <> "所有仓库" Then
                ' For one warehouse, stock comes from that warehouse's spyscmb record for the same
                ' item, colour and size. The WHERE on kc.仓库 leaves out rows that have no such
                ' record.
                sumsql = "select tj.*,kc.数量 as  库存数量,kc.数量  * tj.成本单价  as 库存金额 from ("
                sumsql = sumsql & str_tj_pdsl & ") as tj left join spyscmb as kc on tj.商品编号=kc.商品编号 and tj.颜色=kc.颜色 and tj.尺码=kc.尺码 where kc.仓库='" & Sql_Text(cmbck.Text) & "'"
            Else
                ' For all warehouses, stock is first summed per item, colour and size: 5 in one
                ' warehouse and 3 in another give 库存数量 8.
                Dim str_yscmb As String = "select 商品编号,颜色,尺码,sum(数量) as 数量 from spyscmb group by 商品编号,颜色,尺码"
                sumsql = "select tj.*,kc.数量 as  库存数量,kc.数量  * tj.成本单价  as 库存金额 from ("
                sumsql = sumsql & str_tj_pdsl & ") as tj left join (" & str_yscmb & ") as kc on tj.商品编号=kc.商品编号 and tj.颜色=kc.颜色 and tj.尺码=kc.尺码  "
            End If
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' The reader opened here is closed in Finally, even when filling the grid fails.
            CNmain.RunSql(sumsql, SQLreader)

            ' A new table on each run keeps rows from an earlier query out of the result.
            Dt = New DataTable
            With Me.CLass_Dgv
                .T_Dt = Dt
                .T_SQLreader = SQLreader
                .T_Dgv = DGV
                .T_Sumcol_Text = Sumcol_text
                .T_Sumcol_hjcols = SumCol_hjcols
                .T_Add_NO = True
                .T_RowHeadersVisible = True
                .T_table_Name = Get_Tab_Dgv_Name()

                ' The order matters: read rows into the table, append the total row, then bind the
                ' table to DGV.
                Call .OC_SQLreader_fill_DT()
                Call .OC_DT_Add_SumRow(Nothing, Nothing, "", "")
                Call .OC_Dt_To_Dgv()

            End With

            ' Permission rules run after binding, because they act on the columns that binding
            ' just created.
            Call Check_Qx()
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
        Finally
            If Not IsNothing(SQLreader) Then SQLreader.Close()
            Cursor = Cursors.Default
            Call Prompt_Proc_Close()
        End Try
    End Sub

    Private Sub Check_Qx()
        ' Applies the employee permission rules to the grid, passing the three amount columns and
        ' the stock quantity column as separate groups.
        Call Set_DGV_YgQx(Me.DGV, New String() {"库存金额", "采购金额", "盘点金额"}, New String() {"库存数量"})
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        Me.CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub


    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        ' The settings menu opens at the mouse position and is keyed by the same grid name used
        ' for printing and filling.
        Dim fm As frmDgvMenu = New frmDgvMenu(Me, Me.DGV, Get_Tab_Dgv_Name, Nothing, Nothing)
        fm.Left = MousePosition.X
        fm.Top = MousePosition.Y
        fm.ShowDialog()
        fm.Dispose()

        ' Runs again after the menu closes, so the permission rules apply to the grid as it now
        ' stands.
        Call Check_Qx()
    End Sub

    Private Function Get_Tab_Dgv_Name() As String
        ' Gives a key such as "frmreport_spzhywbb.DGV", used for the table name, printing and grid
        ' settings.
        Return Me.Name & "." & Me.DGV.Name
    End Function
    
    ''' <summary>
    ''' Opens the stock detail report for the selected row, carrying over the supplier, dates and
    ''' item filters.
    ''' </summary>
    Private Sub btnlookmx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlookmx.Click
        Dim spBH As String = ""
        If IsNothing(DGV.CurrentRow) Then
            MsgBox("请先在表格中选择一行！")
            Exit Sub
        Else
            spBH = DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If
        Dim frm As New frmreport_spkcmxb
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If

        frm.Uc_Gys1.SetBh(Me.Uc_Gys1.GetBh())
        ' Show raises the new form's Load before the dates and filters below are copied, so the
        ' copied values are the ones its Find_sp uses.
        frm.Show()

        frm.DTPrq1.Value = Me.DTPrq1.Value
        frm.DTPrq2.Value = Me.DTPrq2.Value

        Mdl_公共子程序.Copy_UC_find_windows_sp(Me.UC_find_windows_sp1, frm.UC_find_windows_sp1)

        ' The panel state is copied first. When the row has an item number, the panel is then
        ' forced on with that number, so the detail report is limited to this item.
        frm.Find_SP_Window_FLag_SetAndRet = Me.Find_SP_Window_FLag_SetAndRet
        If spBH <> "" Then
            frm.UC_find_windows_sp1.Txtspbh.Text = spBH
            frm.Find_SP_Window_FLag_SetAndRet = True
        End If
        frm.Find_sp()

    End Sub

    Private Sub DGV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGV.MouseUp
        ' A right click on the grid is passed to the shared grid context handler.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Mdl_公共子程序.proc_dgv_mouse_right(sender, e, MousePosition, "")

        End If
    End Sub

End Class
