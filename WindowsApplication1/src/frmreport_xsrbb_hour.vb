Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>销售分时段统计表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_xsrbb_hour
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "销售分时段统计表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "时段"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"单据数", "销售数量", "销售金额", "销售成本", "销售毛利"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "时段"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"销售数量", "销售金额", "销售毛利"}
        End Get
    End Property
    Protected Overrides Function Make_Sql() As String
        ' Selects ungrouped movement lines with quantity, amount and cost negated. The hourly
        ' totals are built in Proc_Dt.
        Return Kc_Sql("kc.日期,kc.单据编号,kc.数量*-1 as 销售数量,kc.金额*-1 as 销售金额,kc.成本金额*-1 as 销售成本", New String() {YwDj_Type.Lsd, YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd}, "", "order by kc.日期")
    End Function
    Protected Overrides Function Proc_Dt(ByVal Dt As DataTable) As DataTable
        ' HH is the 24-hour hour with no day part, so a line at 14:35 on any day in the range
        ' joins the 14时 group. The 时 suffix is appended outside the If, so a null date gives the
        ' key 时.
        Return Group_Sales(Dt, "时段", Function(r) If(IsDBNull(r("日期")), "", CDate(r("日期")).ToString("HH")) & "时")
    End Function
    Protected Overrides Sub After_Disp()
        ' Called once the grid is shown. It hands SumRow_Rate the 毛利率 column with 销售毛利 and 销售金额.
        SumRow_Rate("毛利率", "销售毛利", "销售金额")
    End Sub

End Class
