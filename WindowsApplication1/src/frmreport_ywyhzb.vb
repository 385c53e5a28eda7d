' Builds a per-product sales and rebate summary for a date range and opens a per-product detail
' form from it. Find_sp assembles a grouped SQL query over 库存动态表 from the form's filters, joins it
' to 新商品信息, adds derived rate and margin columns in a DataTable, and hands that table to CLass_Dgv
' to fill DGV with a total row. Find_SP_Window_FLag is shared state: it shows or hides the product
' filter control, and it decides whether that control's conditions join the query. lookmx copies
' every filter into frmreport_ywymxb and runs its query.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
Public Class frmreport_ywyhzb
    '-----------------------------公用-------------------------------------------
    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable '数据表
    ''' <summary>
    ''' Only change this through Find_SP_Window_FLag_SetAndRet so the panel layout stays in step
    ''' with it.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False '标记，是否打开查询商品窗口

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        SetIcon(Me)
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Not Mdl_相关函数_员工.OC_Check_Ygqx("报表_业务员业绩汇总表\明细表", True, "") Then
            ' The permission check runs before the form is shown, so a failed check closes the
            ' form straight from the constructor.
            Me.Close()
            Exit Sub
        End If
    End Sub
    Private Sub me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Reassigning the same value runs the setter, which lays out the filter panel to match the
        ' flag (collapsed on first show).
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub
    Private Sub btnfind_sp_Click(sender As System.Object, e As System.EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not (Find_SP_Window_FLag)
    End Sub
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(ByVal value As Boolean)
            ' The setter redraws on every assignment, even when the value does not change.
            Find_SP_Window_FLag = value
            Call Find_SP_Windows_Disp() '显示查询商品窗口
        End Set
    End Property
    Private Sub UC_find_windows_sp1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_find_windows_sp1.Resize
        ' While the filter control is shown, Pan_find grows or shrinks with it.
        If Find_SP_Window_FLag Then Pan_find.Height = UC_find_windows_sp1.Height + UC_find_windows_sp1.Top '处理 Pan_find 高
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
    Private Sub my_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Call Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        UC_find_windows_sp1.Panyscm.Visible = True
        Call Fill_Yggh(cmbywy)
        Call Fill_StoreName(cmbStoreName, True, True, True)
    End Sub
    Private Sub BtnPrn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrn.Click
        Dim frmprndgvs As New frmprndgv(DGV, Me.Name & "." & DGV.Name, "业务员业绩汇总表", "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If frmprndgvs Is Nothing OrElse frmprndgvs.IsDisposed Then
            Exit Sub
        End If
        frmprndgvs.ShowDialog()
        frmprndgvs.Dispose()
    End Sub
    Private Sub BtnFind_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        Call Find_sp()
    End Sub
    Private Sub btnchart_Click(sender As System.Object, e As System.EventArgs) Handles btnchart.Click
        ' The row count passed is one less than the grid's, which leaves out the last row, the
        ' total row that lookmx also skips.
        Call Chart_Disp(DGV, LBmain.Text, "商品名称", New String() {"销售数量", "销售金额", "返点金额", "销售毛利"}, DGV.Rows.Count - 1)
    End Sub
    Sub Find_sp()
        Dim Dr As System.Data.OleDb.OleDbDataReader = Nothing
        Dim Sumcol_Text As String = "商品编号"
        Dim Sumcol_hjcols() As String = {"销售数量", "销售金额", "返点金额", "销售毛利"}
        Dim SqlStr As String
        Dim SqlStr_DTb As String '从库存动态表中取出的记录
        Dim SumStr As String = ""
        Dim ColorName As String
        Dim SizeName As String
        Dim i As Integer
        Dim ex As Exception
        Me.DGV.DataSource = Nothing
        Me.Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            ' Each amount is multiplied by -1, so an outgoing movement of 数量 -3 reports 销售数量 3.
            SqlStr_DTb = "select dtb.商品编号,sum(dtb.数量*-1) as 销售数量,sum(dtb.金额*-1) as 销售金额,sum(dtb.返点金额*-1) as 返点金额 ,sum(dtb.成本金额*-1) as 销售成本 "
            SqlStr_DTb = SqlStr_DTb & " from  库存动态表 as dtb left join 新商品信息 on dtb.商品编号=新商品信息.商品编号  "
            SqlStr_DTb = SqlStr_DTb & " where  dtb.[日期] between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
            ' Only these three business types are counted.
            SqlStr_DTb = SqlStr_DTb & " and 业务 in ('" & YwDj_Type.Lsd & "','" & YwDj_Type.Pf_zsd & "','" & YwDj_Type.pf_cjtzd & "')"
            If chkInFdlZero.Checked = False Then
                ' Unless the box is checked, movements whose 返点率 is 0 are left out.
                SqlStr_DTb = SqlStr_DTb & " and dtb.返点率 <> 0 "
            End If
            If cmbywy.Text <> "" Then
                SqlStr_DTb = SqlStr_DTb & " and dtb.业务员='" & Replace(cmbywy.Text, "'", "''") & "'"
            End If
            ' An empty store or "所有门店" adds no store filter.
            If cmbStoreName.Text <> "" And cmbStoreName.Text <> "所有门店" Then
                SqlStr_DTb = SqlStr_DTb & " and dtb.门店名称='" & Replace(cmbStoreName.Text, "'", "''") & "'"
            End If
            If Find_SP_Window_FLag Then
                ' The product filter control contributes conditions only while it is shown; hidden
                ' settings are ignored.
                SumStr = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, "")
            End If
            If SumStr <> "" Then
                SqlStr_DTb = SqlStr_DTb & "  and " & SumStr
            End If
            '块间 色码
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.Cmbys.Text <> "" Then
                SqlStr_DTb = SqlStr_DTb & " and dtb.颜色='" & Replace(UC_find_windows_sp1.Cmbys.Text, "'", "''") & "'"
            End If
            If Find_SP_Window_FLag AndAlso UC_find_windows_sp1.cmbcm.Text <> "" Then
                SqlStr_DTb = SqlStr_DTb & " and dtb.尺码='" & Replace(UC_find_windows_sp1.cmbcm.Text, "'", "''") & "'"
            End If
            SqlStr_DTb = SqlStr_DTb & " group by dtb.商品编号"
            ColorName = UC_find_windows_sp1.Cmbys.Text
            ' The color and size columns in the outer query are literal labels: the chosen filter
            ' value, or "所有" when there is no filter or the panel is hidden.
            If ColorName = "" Or Not Find_SP_Window_FLag Then
                ColorName = "所有"
            End If
            SizeName = UC_find_windows_sp1.cmbcm.Text
            If SizeName = "" Or Not Find_SP_Window_FLag Then
                SizeName = "所有"
            End If
            SqlStr = "select [新商品信息].[商品编号],[新商品信息].[条形码],[新商品信息].[商品名称] ,'" & Replace(ColorName, "'", "''") & "' as 颜色 ,'" & Replace(SizeName, "'", "''") & "' as 尺码 ,"
            SqlStr = SqlStr & "[新商品信息].[类别],[新商品信息].[单位],mx.销售数量,mx.销售金额,mx.返点金额,销售成本 "
            ' Grouping runs in the inner query by 商品编号 alone, so each product yields one row
            ' whatever its colors and sizes.
            SqlStr = SqlStr & " from  (" & SqlStr_DTb & ") mx left join 新商品信息  on mx.商品编号=新商品信息.商品编号"
            SqlStr = SqlStr & "  order by [新商品信息].[商品编号] "

            CNmain.RunSql(SqlStr, Dr)

            Dt = New DataTable
            Dt.Load(Dr)
            ' After loading 11 columns, 序号 goes to position 0, making 12.
            Dt.Columns.Add("序号", GetType(Integer)).SetOrdinal(0)
            ' With 13 columns, ordinal 11 puts 返点率 right after 返点金额 and before 销售成本.
            Dt.Columns.Add("返点率", GetType(Decimal)).SetOrdinal(Dt.Columns.Count - 2)
            Dt.Columns.Add("销售毛利", GetType(Decimal))
            Dt.Columns.Add("毛利率", GetType(Decimal))
            For i = 0 To Dt.Rows.Count - 1
                Dt.Rows(i).Item("序号") = i + 1
                Dt.Rows(i).Item("返点率") = Cmp_Mll(Dt.Rows(i).Item("销售金额"), Dt.Rows(i).Item("返点金额"))
                ' Margin is sales minus cost, e.g. 销售金额 100 and 销售成本 60 give 销售毛利 40.
                Dt.Rows(i).Item("销售毛利") = Dt.Rows(i).Item("销售金额") - Dt.Rows(i).Item("销售成本")
                ' The margin rate is taken from Cmp_Mll with the row's sales amount and its
                ' just-computed margin, so this line must follow the margin line.
                Dt.Rows(i).Item("毛利率") = Cmp_Mll(Dt.Rows(i).Item("销售金额"), Dt.Rows(i).Item("销售毛利"))
            Next
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = Sumcol_Text
            CLass_Dgv.T_Sumcol_hjcols = Sumcol_hjcols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            ' The total row is added to the DataTable before it is bound, so it becomes the grid's
            ' last row.
            Call CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "") '，需要计算或汇总的列，如果为 nOTHING ，则为所有可以计算的列
            Call CLass_Dgv.OC_Dt_To_Dgv() '用datatable 填充 表结构，但不填充记录
            ' The total row's 毛利率 is recalculated from its summed 销售金额 and 销售毛利 rather than kept
            ' from the sum step.
            DGV.Rows(DGV.Rows.Count - 1).Cells("毛利率").Value = Cmp_Mll(DGV.Rows(DGV.Rows.Count - 1).Cells("销售金额").Value, DGV.Rows(DGV.Rows.Count - 1).Cells("销售毛利").Value)
            ' Check_Qx runs after the grid is filled, because it works on DGV's columns.
            Check_Qx()
        Catch ex
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed here so it is released on both success and error.
            If IsNothing(Dr) = False Then
                Dr.Close()
            End If
            Me.Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub
    Private Sub Check_Qx()
        Dim _YgQxGj() As String = {"销售成本", "销售毛利", "毛利率"}
        Dim YgZqXs() As String = {}
        ' The three cost and margin column names go to Set_DGV_YgQx with an empty second list.
        Call Set_DGV_YgQx(DGV, _YgQxGj, YgZqXs)
    End Sub
    Private Sub BtnDgvSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDgvSet.Click
        Dim Dgvmenu As New frmDgvMenu(Me, DGV, "", Nothing, Nothing)
        Dgvmenu.Left = MousePosition.X
        Dgvmenu.Top = MousePosition.Y
        Dgvmenu.ShowDialog()
        Dgvmenu.Dispose()
        ' Check_Qx runs again after the column-settings dialog closes, as well as after each
        ' query.
        Call Check_Qx()
    End Sub
    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub lookmx()
        Dim ssMx As String = ""
        ' With no current row, or with the total row selected, the detail form opens with the
        ' shared filters only.
        If IsNothing(DGV.CurrentRow) OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then '合计行 不处理
            ssMx = ""
        Else
            ssMx = DGV.CurrentRow.Cells("商品编号").Value.ToString
        End If
        Dim frmmx As New frmreport_ywymxb
        If frmmx Is Nothing OrElse frmmx.IsDisposed Then
            Exit Sub
        End If
        ' The detail form is shown before its controls are set, and its query runs only after
        ' every filter has been copied over.
        frmmx.Show()
        Call Copy_UC_find_windows_sp(UC_find_windows_sp1, frmmx.UC_find_windows_sp1)
        ' The detail form's filter flag is set after the filter control is copied, so its panel
        ' layout follows this form's state.
        frmmx.Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag_SetAndRet
        If ssMx <> "" Then
            frmmx.UC_find_windows_sp1.Txtspbh.Text = ssMx
            ' A selected product code forces the detail form's filter panel open, so its product
            ' filter is included there.
            frmmx.Find_SP_Window_FLag_SetAndRet = True
        End If
        frmmx.chkInFdlZero.Checked = chkInFdlZero.Checked
        frmmx.DTPrq1.Value = DTPrq1.Value
        frmmx.DTPrq2.Value = DTPrq2.Value
        frmmx.cmbStoreName.Text = cmbStoreName.Text
        frmmx.cmbywy.Text = cmbywy.Text
        ' This runs the detail form's query with the copied filters.
        frmmx.Find_sp()
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlookmx.Click
        Call lookmx()
    End Sub
    Private Sub DGV_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        Call lookmx()
    End Sub
    Private Sub DGV_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        ' Header clicks go to CLass_Dgv, which holds the bound table.
        Call CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub
End Class
