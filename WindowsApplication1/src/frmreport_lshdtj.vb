Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>零售活动统计表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_lshdtj
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "零售活动统计表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "活动名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"商品行数", "数量", "零售价金额", "优惠金额", "金额", "毛利金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "活动名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"数量", "金额", "优惠金额"}
        End Get
    End Property
    ''' <summary>
    ''' Totals retail detail lines per activity type and name. count(*) counts detail lines, not
    ''' documents. The date, store and warehouse conditions all use the header table zb, so each
    ''' line is filtered by its document's date and store. Lines whose 活动名称 is empty are excluded.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        Dim s As String = "select mx.活动类型,mx.活动名称,count(*) as 商品行数,sum(mx.数量) as 数量,sum(mx.零售价金额) as 零售价金额,sum(mx.优惠金额) as 优惠金额,sum(mx.金额) as 金额,sum(mx.毛利金额) as 毛利金额"
        s &= " from 零售明细表 mx inner join 零售总表 zb on mx.单据编号=zb.单据编号 where " & Date_Where("zb.日期") & " and mx.活动名称<>''"
        s &= Store_Where("zb.门店名称") & Ck_Where("zb.仓库")
        Return s & " group by mx.活动类型,mx.活动名称 order by mx.活动类型,mx.活动名称"
    End Function

End Class
