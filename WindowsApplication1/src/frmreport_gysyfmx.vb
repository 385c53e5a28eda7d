Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>供应商往来明细（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_gysyfmx
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品采购汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "供应商往来明细"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "单据编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            ' All three sums come directly from the 进货总表 header columns rather than from stock
            ' rows.
            Return New String() {"合计金额", "已付款", "应付款"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return ""
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Uc_Gys1.Fill_Val(False, DTPrq1)
        ' The warehouse picker and its label are hidden because this query reads only document
        ' headers, which are filtered by date, store and supplier.
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    Protected Overrides Function Make_Sql() As String
        ' The left join keeps purchase documents whose supplier code has no 供应商信息 row, and their
        ' 供应商名称 is then null.
        Dim s As String = "select zb.日期,zb.单据编号,zb.业务类型,zb.供应商编号,gys.供应商 as 供应商名称,zb.合计金额,zb.已付款,zb.应付款,zb.付款期限,zb.退货,zb.单据备注 from 进货总表 zb left join 供应商信息 gys on zb.供应商编号=gys.供应商编号"
        ' Documents whose 作废 equals YwDj_Zt.ZFDJ are dropped; Store_Where is appended with no '
        ' and ' of its own.
        s &= " where " & Date_Where("zb.日期") & " and zb.作废<>'" & Q(YwDj_Zt.ZFDJ) & "'" & Store_Where("zb.门店名称")
        If Uc_Gys1.GetBh <> "" Then s &= " and zb.供应商编号='" & Q(Uc_Gys1.GetBh) & "'"
        Return s & " order by zb.供应商编号,zb.日期,zb.单据编号"
    End Function

End Class
