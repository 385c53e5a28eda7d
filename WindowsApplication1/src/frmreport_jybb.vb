Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>经营报表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_jybb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_店铺运营情况") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "经营报表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "项目"
        End Get
    End Property
    ''' <summary>
    ''' No column is totalled because each row is a different kind of item.
    ''' </summary>
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "项目"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"金额"}
        End Get
    End Property
    Protected Overrides Function Make_Sql() As String
        ' D holds the date and store filters and is reused by every branch.
        Dim D As String = Date_Where("日期") & Store_Where("门店名称")
        ' Kc ends in ' and 业务', so each stock branch appends In_List with its document types.
        Dim Kc As String = " from 库存动态表 where " & D & Ck_Where("仓库") & " and 业务"
        ' Outgoing sales are stored negative, so they are negated; 毛利金额 is 成本金额 minus 金额, so
        ' amount -100 and cost -60 give 40.
        Dim s As String = "select '零售' as 项目,sum(数量*-1) as 数量,sum(金额*-1) as 金额,sum(成本金额*-1) as 成本金额,sum(成本金额-金额) as 毛利金额" & Kc & In_List(YwDj_Type.Lsd)
        s &= " union all select '批发',sum(数量*-1),sum(金额*-1),sum(成本金额*-1),sum(成本金额-金额)" & Kc & In_List(YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd)
        ' Purchase quantity and amount keep their stored sign, and cost and profit are 0.
        s &= " union all select '进货',sum(数量),sum(金额),0,0" & Kc & In_List(YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd)
        ' Cash documents live outside 库存动态表, so they take D without the warehouse filter and
        ' report 0 quantity.
        s &= " union all select '收款',0,sum(收款金额),0,0 from 收款单 where " & D
        s &= " union all select '付款',0,sum(付款金额),0,0 from 付款单 where " & D
        s &= " union all select '其它收入',0,sum(合计金额),0,0 from 其它收入 where " & D
        s &= " union all select '费用支出',0,sum(合计金额),0,0 from 费用支出 where " & D
        ' Each branch yields one row, in the order written.
        Return s
    End Function

End Class
