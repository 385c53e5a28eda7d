Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>商品采购价差异表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_spjhjcyb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品采购汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "商品采购价差异表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "商品编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"进货次数", "采购数量", "采购金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "商品名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"进价差异", "最高进价", "最低进价"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Uc_Gys1.Fill_Val(False, DTPrq1)
    End Sub
    ''' <summary>
    ''' kc.数量&lt;&gt;0 keeps zero-quantity lines out of 进货次数 and out of the lowest and highest
    ''' price. Only Jh_zsd documents count. 进价差异 is the highest 单价 minus the lowest: prices 8, 10
    ''' and 9 give 10-8=2.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        Dim w As String = " and kc.数量<>0"
        If Uc_Gys1.GetBh <> "" Then w &= " and kc.单位编号='" & Q(Uc_Gys1.GetBh) & "'"
        Return Kc_Sql("kc.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.单位,count(*) as 进货次数,min(kc.单价) as 最低进价,max(kc.单价) as 最高进价,max(kc.单价)-min(kc.单价) as 进价差异,sum(kc.数量) as 采购数量,sum(kc.金额) as 采购金额", New String() {YwDj_Type.Jh_zsd}, w, "group by kc.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.单位 order by kc.商品编号")
    End Function
    ''' <summary>
    ''' Adds 平均进价 as 采购金额 divided by 采购数量, rounded to two places. A zero quantity gives 0 instead of
    ''' a division. For example, 250 over 3 gives 83.33. Math.Round here rounds a midpoint to the
    ''' even digit.
    ''' </summary>
    Protected Overrides Function Proc_Dt(ByVal Dt As DataTable) As DataTable
        Dt.Columns.Add("平均进价", GetType(Decimal))
        For Each dr As DataRow In Dt.Rows
            dr("平均进价") = If(Dec_Of(dr("采购数量")) = 0, 0D, Math.Round(Dec_Of(dr("采购金额")) / Dec_Of(dr("采购数量")), 2))
        Next
        Return Dt
    End Function

End Class
