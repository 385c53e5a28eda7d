Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>退货统计表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_thtj
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "退货统计表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "商品编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"退货数量", "退货金额", "退货笔数"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "商品名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"退货数量", "退货金额"}
        End Get
    End Property
    ''' <summary>
    ''' Reads retail Lsd and wholesale Pf_zsd lines but keeps only kc.数量&gt;0, the opposite sign to
    ''' the stored sales movements the sales reports negate. Sums are not negated, so a stored 数量 of
    ''' 2 counts as 退货数量 2. 退货笔数 counts lines per product, not documents.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        Return Kc_Sql("kc.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位,sum(kc.数量) as 退货数量,sum(kc.金额) as 退货金额,count(*) as 退货笔数", New String() {YwDj_Type.Lsd, YwDj_Type.Pf_zsd}, " and kc.数量>0", "group by kc.商品编号,新商品信息.条形码,新商品信息.商品名称,新商品信息.类别,新商品信息.单位 order by kc.商品编号")
    End Function

End Class
