Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

''' <summary>
''' 报表窗体的共同部分（同 frmreport_spcghzb 的做法）：日期范围、门店、仓库条件，统计按钮把 Make_Sql 的结果
''' 经 Class_SQLRD_DT_DGV 装入表格（序号、合计行），打印导出经 frmprndgv，表格设置经 frmDgvMenu，图表经 Chart_Disp。
''' 各报表继承本窗体，重写 Report_Title、Make_Sql、Sum_Text、Sum_Cols、Chart_X、Chart_Y，需要时在 Pan_find 里加自己的条件。
''' 各报表的构造函数在 InitializeComponent 之后调用 Check_Report_Qx(权限名)，没有权限时窗体在构造函数里关闭。
''' </summary>
Public Class frmreport_base
    ''' <summary>
    ''' Grid helper and table, shared with subclasses; Find_sp replaces Dt on every run.
    ''' </summary>
    Protected CLass_Dgv As New Class_SQLRD_DT_DGV
    Protected Dt As New DataTable

    Public Sub New()
        Me.InitializeComponent()
        Call SetIcon(Me)
    End Sub

    ''' <summary>没有权限时关闭窗体（调用方 New 之后检查 IsDisposed）。</summary>
    Protected Function Check_Report_Qx(ByVal Qx_Name As String) As Boolean
        ' Returns False so the subclass constructor can skip the rest of its setup once the form
        ' is closed.
        If OC_Check_Ygqx(Qx_Name, True, "") = False Then
            Me.Close()
            Return False
        End If
        Return True
    End Function

#Region "各报表重写"
    Protected Overridable ReadOnly Property Report_Title As String
        Get
            Return Me.Text
        End Get
    End Property
    ''' <summary>统计的 SQL；返回空串表示条件不全（已提示），不统计。</summary>
    Protected Overridable Function Make_Sql() As String
        ' The empty default means the base form alone never queries.
        Return ""
    End Function
    Protected Overridable ReadOnly Property Sum_Text As String
        Get
            Return ""
        End Get
    End Property
    Protected Overridable ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {}
        End Get
    End Property
    Protected Overridable ReadOnly Property Chart_X As String
        Get
            Return ""
        End Get
    End Property
    Protected Overridable ReadOnly Property Chart_Y As String()
        Get
            Return New String() {}
        End Get
    End Property
    ''' <summary>合计行不计入的行：列名与值（如 作废='作废'）。</summary>
    Protected Overridable ReadOnly Property Sum_Ex_Cols As String()
        Get
            Return Nothing
        End Get
    End Property
    Protected Overridable ReadOnly Property Sum_Ex_Vals As String()
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>装入表格前对数据表的处理（如计算毛利率、补充列）。</summary>
    Protected Overridable Function Proc_Dt(ByVal Dt As DataTable) As DataTable
        Return Dt
    End Function
    ''' <summary>表格显示后的处理（如重算合计行的比率）。</summary>
    Protected Overridable Sub After_Disp()
    End Sub
    ''' <summary>条件控件的初始值（窗体 Load 时）。</summary>
    Protected Overridable Sub Init_Filter()
    End Sub
    ''' <summary>查看明细：默认没有明细，按钮隐藏。</summary>
    Protected Overridable Sub Look_Mx()
    End Sub
    Protected Overridable ReadOnly Property Has_Mx As Boolean
        Get
            Return False
        End Get
    End Property
#End Region

    Private Sub frmreport_base_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBmain.Text = Report_Title
        ' The window title becomes the report title unless the designer gave the form its own
        ' text.
        If Me.Text = "" OrElse Me.Text = Me.Name Then Me.Text = Report_Title
        Btnlookmx.Visible = Has_Mx
        ' The chart button is shown only when a subclass names an X column.
        btnchart.Visible = Chart_X <> ""
        ' 范围默认为本月
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        Call Fill_Ck(Me.cmbck, "", True, True, True)
        Call Fill_StoreName(Me.cmbStoreName, True, True, True)
        ' Runs last so subclasses can replace the date, store and warehouse defaults.
        Init_Filter()
    End Sub

#Region "汇总"
    ''' <summary>
    ''' Nothing, DBNull or unparsable text gives 0: "12.5" gives 12.5 and "abc" gives 0.
    ''' </summary>
    Protected Shared Function Dec_Of(ByVal v As Object) As Decimal
        If v Is Nothing OrElse IsDBNull(v) Then Return 0
        Dim d As Decimal
        If Decimal.TryParse(v.ToString, d) Then Return d
        Return 0
    End Function

    ''' <summary>
    ''' 销售明细行（日期、单据编号、销售数量、销售金额、销售成本）按 Key_Of 的键汇总成：
    ''' Key_Name、单据数、销售数量、销售金额、销售成本、销售毛利、毛利率，键按升序。
    ''' </summary>
    Protected Shared Function Group_Sales(ByVal Raw As DataTable, ByVal Key_Name As String, ByVal Key_Of As Func(Of DataRow, String)) As DataTable
        Dim R As New DataTable
        R.Columns.Add(Key_Name, GetType(String))
        R.Columns.Add("单据数", GetType(Integer))
        R.Columns.Add("销售数量", GetType(Decimal))
        R.Columns.Add("销售金额", GetType(Decimal))
        R.Columns.Add("销售成本", GetType(Decimal))
        R.Columns.Add("销售毛利", GetType(Decimal))
        R.Columns.Add("毛利率", GetType(Decimal))
        ' The ordinal sorted dictionary orders keys by code unit whatever Option Compare Text
        ' says; a HashSet per key counts distinct document numbers.
        Dim Rows As New SortedDictionary(Of String, DataRow)(StringComparer.Ordinal)
        Dim Djs As New Dictionary(Of String, HashSet(Of String))
        For Each dr As DataRow In Raw.Rows
            Dim k As String = Key_Of(dr)
            Dim nr As DataRow = Nothing
            If Not Rows.TryGetValue(k, nr) Then
                nr = R.NewRow
                nr(0) = k : nr("单据数") = 0 : nr("销售数量") = 0D : nr("销售金额") = 0D : nr("销售成本") = 0D
                Rows(k) = nr
                Djs(k) = New HashSet(Of String)
            End If
            ' Without a 单据编号 column every key's document count stays 0.
            If Raw.Columns.Contains("单据编号") Then Djs(k).Add(dr("单据编号").ToString)
            nr("销售数量") = CDec(nr("销售数量")) + Dec_Of(dr("销售数量"))
            nr("销售金额") = CDec(nr("销售金额")) + Dec_Of(dr("销售金额"))
            nr("销售成本") = CDec(nr("销售成本")) + Dec_Of(dr("销售成本"))
        Next
        For Each kv In Rows
            Dim nr As DataRow = kv.Value
            nr("单据数") = Djs(kv.Key).Count
            nr("销售毛利") = CDec(nr("销售金额")) - CDec(nr("销售成本"))
            ' For example, sales of 200 and a cost of 150 give a margin of 50 and a rate of 0.25;
            ' zero sales give a rate of 0 instead of dividing.
            nr("毛利率") = If(CDec(nr("销售金额")) = 0, 0D, Math.Round(CDec(nr("销售毛利")) / CDec(nr("销售金额")), 4))
            R.Rows.Add(nr)
        Next
        Return R
    End Function

    ''' <summary>明细行按时间顺序加“余额”列：余额 = 上行余额 + 增加列 - 减少列。</summary>
    Protected Shared Sub Add_Balance(ByVal Dt As DataTable, ByVal Add_Col As String, ByVal Dec_Col As String)
        ' A running balance in the table's current row order, so rows must already be in time
        ' order: +100 and then −30 give 100 and 70.
        If Not Dt.Columns.Contains("余额") Then Dt.Columns.Add("余额", GetType(Decimal))
        Dim b As Decimal = 0
        For Each dr As DataRow In Dt.Rows
            b += Dec_Of(dr(Add_Col)) - Dec_Of(dr(Dec_Col))
            dr("余额") = b
        Next
    End Sub
#End Region

#Region "SQL 条件的写法"
    Protected Shared Function Q(ByVal s As String) As String
        ' Nothing becomes an empty string and single quotes are doubled.
        Return Replace(If(s, ""), "'", "''")
    End Function

    ''' <summary>
    ''' Both ends of the range are included, formatted with the global date-time format.
    ''' </summary>
    Protected Function Date_Where(ByVal Fld As String) As String
        Return " " & Fld & " between ###" & DTPrq1.Value.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "###"
    End Function

    ''' <summary>门店条件（空或“所有门店”不限）。</summary>
    Protected Function Store_Where(ByVal Fld As String) As String
        If cmbStoreName.Text <> "" AndAlso cmbStoreName.Text <> "所有门店" Then Return " and " & Fld & "='" & Q(cmbStoreName.Text) & "'"
        Return ""
    End Function

    ''' <summary>仓库条件（空或“所有仓库”不限）。</summary>
    Protected Function Ck_Where(ByVal Fld As String) As String
        ' The warehouse is ignored while its combo is hidden, so a subclass can drop this filter
        ' by hiding it.
        If cmbck.Visible AndAlso cmbck.Text <> "" AndAlso cmbck.Text <> "所有仓库" Then Return " and " & Fld & "='" & Q(cmbck.Text) & "'"
        Return ""
    End Function

    ''' <summary>
    ''' 库存动态表（别名 kc，左连 新商品信息）在日期范围、门店、仓库内、业务为 Yw 之一的行。
    ''' 销售行的数量、金额、成本存为负数（出库），调用方取负显示为正。
    ''' </summary>
    Protected Function Kc_Sql(ByVal Fields As String, ByVal Yw() As String, Optional ByVal More_Where As String = "", Optional ByVal Tail As String = "") As String
        Dim s As String = "select " & Fields & " from 库存动态表 kc left join 新商品信息 on kc.商品编号=新商品信息.商品编号"
        ' More_Where is appended straight after conditions that begin with " and", so it must
        ' start with " and" itself; Tail follows after a space.
        s &= " where " & Date_Where("kc.日期") & " and kc.业务" & In_List(Yw)
        s &= Store_Where("kc.门店名称") & Ck_Where("kc.仓库") & More_Where & " " & Tail
        Return s
    End Function

    ''' <summary>
    ''' In_List("a", "b") gives " in ('a','b')", with each value quote-escaped.
    ''' </summary>
    Protected Shared Function In_List(ParamArray v() As String) As String
        Dim s As String = ""
        For Each x In v
            If s <> "" Then s &= ","
            s &= "'" & Q(x) & "'"
        Next
        Return " in (" & s & ")"
    End Function
#End Region

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    ''' <summary>按条件统计并显示到表格，最后一行为合计行。</summary>
    Public Overridable Sub Find_sp()
        If DTPrq1.Value > DTPrq2.Value Then
            MessageBox.Show("起始时间不能大于终止时间！", "提示")
            Exit Sub
        End If
        Dim Reader As OleDbDataReader = Nothing
        Dim Sql As String = Make_Sql()
        ' An empty SQL string means the subclass has already shown a warning.
        If Sql = "" Then Exit Sub
        ' The grid is unbound before the query so stale rows are not shown while it runs.
        DGV.DataSource = Nothing
        Cursor = Cursors.WaitCursor
        Try
            Prompt_Proc_Disp("软件正在处理，请稍等。。。")
            CNmain.RunSql(Sql, Reader)
            ' 每次统计用新的数据表
            Dt = New DataTable
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_SQLreader = Reader
            CLass_Dgv.T_Dgv = Me.DGV
            CLass_Dgv.T_Sumcol_Text = Sum_Text
            CLass_Dgv.T_Sumcol_hjcols = Sum_Cols
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_SQLreader_fill_DT()
            ' Proc_Dt may change the table in place or return a new one; a new table is handed to
            ' the helper and numbered again.
            Dim Nd As DataTable = Proc_Dt(Dt)
            If Nd IsNot Dt Then
                ' 汇总成了新的数据表（如按时间段合计）
                Dt = Nd
                CLass_Dgv.T_Dt = Dt
                CLass_Dgv.OC_Dt_Add_No()
            End If
            ' Rows whose columns match Sum_Ex_Cols and Sum_Ex_Vals are left out of the sum row.
            CLass_Dgv.OC_DT_Add_SumRow(Sum_Ex_Cols, Sum_Ex_Vals, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            ' Runs after binding so it can work on the displayed sum row, for example through
            ' SumRow_Rate.
            After_Disp()
        Catch ex As Exception
            ' Closed before the message box so the prompt does not cover it; Finally closes it
            ' again.
            Prompt_Proc_Close()
            MsgBox("报表出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If IsNothing(Reader) = False Then Reader.Close()
            Cursor = Cursors.Default
            Prompt_Proc_Close()
        End Try
    End Sub

    ''' <summary>当前行某列的值；合计行（最后一行）或没有当前行时为空。</summary>
    Protected Function Cur_Val(ByVal Col As String) As String
        ' The last row is the sum row, so it returns empty, the same as having no current row.
        If DGV.CurrentRow Is Nothing OrElse DGV.CurrentRow.Index = DGV.Rows.Count - 1 Then Return ""
        If Not DGV.Columns.Contains(Col) Then Return ""
        Dim v As Object = DGV.CurrentRow.Cells(Col).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString
    End Function

    ''' <summary>合计行上两列的比率（如毛利率 = 毛利/金额）重算，比率不能相加。</summary>
    Protected Sub SumRow_Rate(ByVal Rate_Col As String, ByVal Num_Col As String, ByVal Den_Col As String)
        ' The rate is recomputed from the sum row's totals rather than summed: a margin of 50 on
        ' sales of 200 gives 0.25. The column is writable only for this one assignment.
        If DGV.Rows.Count = 0 OrElse Not DGV.Columns.Contains(Rate_Col) Then Exit Sub
        Dim r As DataGridViewRow = DGV.Rows(DGV.Rows.Count - 1)
        Dim n As Decimal = Val(If(r.Cells(Num_Col).Value, 0).ToString)
        Dim d As Decimal = Val(If(r.Cells(Den_Col).Value, 0).ToString)
        DGV.Columns(Rate_Col).ReadOnly = False
        r.Cells(Rate_Col).Value = If(d = 0, 0D, Math.Round(n / d, 4))
        DGV.Columns(Rate_Col).ReadOnly = True
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim F As New frmprndgv(DGV, Me.Name & "." & DGV.Name, Report_Title, "起始时间:" & DTPrq1.Text & vbCrLf & "终止时间:" & DTPrq2.Text)
        If F Is Nothing OrElse F.IsDisposed = True Then Exit Sub
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub BtnDgvSet_Click(sender As Object, e As EventArgs) Handles BtnDgvSet.Click
        Dim F As New frmDgvMenu(Me, DGV, Me.Name & "." & DGV.Name, Nothing, Nothing)
        F.Left = MousePosition.X
        F.Top = MousePosition.Y
        F.ShowDialog()
        F.Dispose()
    End Sub

    Private Sub btnchart_Click(sender As Object, e As EventArgs) Handles btnchart.Click
        ' Rows.Count - 1 不含合计行
        Call Chart_Disp(DGV, LBmain.Text, Chart_X, Chart_Y, DGV.Rows.Count - 1)
    End Sub

    Private Sub Btnlookmx_Click(sender As Object, e As EventArgs) Handles Btnlookmx.Click
        Look_Mx()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' Header double-clicks (row index −1) are ignored.
        If Has_Mx AndAlso e.RowIndex >= 0 Then Look_Mx()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    Private Sub DGV_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click hands the grid, the event and the cursor position to
            ' proc_dgv_mouse_right.
            Call proc_dgv_mouse_right(sender, e, MousePosition, "")
        End If
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
