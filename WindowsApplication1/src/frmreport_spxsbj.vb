Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>商品销售比较表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_spxsbj
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "商品销售比较表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "商品编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"本期数量", "本期金额", "上期数量", "上期金额", "数量增减", "金额增减"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "商品名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"本期金额", "上期金额", "金额增减"}
        End Get
    End Property
    ''' <summary>
    ''' Needs at least one business checkbox; otherwise it returns an empty string after the
    ''' message. Retail adds Lsd, and wholesale adds both wholesale types.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        If chkyw_ls.Checked = False And chkyw_pf.Checked = False Then MessageBox.Show("至少需要选择一种业务!", "提示") : Return ""
        Dim Yw As New List(Of String)
        If chkyw_ls.Checked Then Yw.Add(YwDj_Type.Lsd)
        If chkyw_pf.Checked Then Yw.Add(YwDj_Type.Pf_zsd) : Yw.Add(YwDj_Type.pf_cjtzd)
        ' 上期为本期之前同样长的一段时间
        Dim d0 As Date = DTPrq1.Value.Subtract(DTPrq2.Value - DTPrq1.Value)
        ' Rows come back ungrouped, with quantity and amount negated. The left join keeps movement
        ' rows whose product has no 新商品信息 entry; their name and category are empty.
        Dim s As String = "select kc.日期,kc.商品编号,新商品信息.商品名称,新商品信息.类别,kc.数量*-1 as 数量,kc.金额*-1 as 金额 from 库存动态表 kc left join 新商品信息 on kc.商品编号=新商品信息.商品编号"
        s &= " where kc.日期 between ###" & d0.ToString(OC_format_DateTime) & "### and ###" & DTPrq2.Value.ToString(OC_format_DateTime) & "### and kc.业务" & In_List(Yw.ToArray)
        ' Ordering by 商品编号 puts the result rows of Proc_Dt in code order, because products are
        ' added in the order first seen.
        Return s & Store_Where("kc.门店名称") & Ck_Where("kc.仓库") & " order by kc.商品编号"
    End Function
    ''' <summary>
    ''' Pivots the raw rows into one row per product. M maps each product code to its result row, so
    ''' repeated codes add into the same row. A new row starts its four period totals at 0D, so the
    ''' CDec additions work from the first line.
    ''' </summary>
    Protected Overrides Function Proc_Dt(ByVal Dt As DataTable) As DataTable
        Dim R As New DataTable
        For Each c In New String() {"商品编号", "商品名称", "类别"}
            R.Columns.Add(c, GetType(String))
        Next
        For Each c In New String() {"本期数量", "本期金额", "上期数量", "上期金额", "数量增减", "金额增减"}
            R.Columns.Add(c, GetType(Decimal))
        Next
        Dim M As New Dictionary(Of String, DataRow)
        For Each dr As DataRow In Dt.Rows
            Dim k As String = dr("商品编号").ToString
            Dim nr As DataRow = Nothing
            If Not M.TryGetValue(k, nr) Then
                nr = R.NewRow : nr("商品编号") = k : nr("商品名称") = dr("商品名称") : nr("类别") = dr("类别")
                For Each c In New String() {"本期数量", "本期金额", "上期数量", "上期金额"} : nr(c) = 0D : Next
                M(k) = nr : R.Rows.Add(nr)
            End If
            ' A row dated at or after DTPrq1 counts as 本期, and anything earlier as 上期. This prefix
            ' is joined to 数量 or 金额 to pick the column.
            Dim p As String = If(CDate(dr("日期")) >= DTPrq1.Value, "本期", "上期")
            nr(p & "数量") = CDec(nr(p & "数量")) + Dec_Of(dr("数量"))
            nr(p & "金额") = CDec(nr(p & "金额")) + Dec_Of(dr("金额"))
        Next
        ' The differences are worked out only after every row is summed. For example, 本期金额 500 and
        ' 上期金额 350 give 金额增减 150.
        For Each nr As DataRow In R.Rows
            nr("数量增减") = CDec(nr("本期数量")) - CDec(nr("上期数量"))
            nr("金额增减") = CDec(nr("本期金额")) - CDec(nr("上期金额"))
        Next
        Return R
    End Function

End Class
