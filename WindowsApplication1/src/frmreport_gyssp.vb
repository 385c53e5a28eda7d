Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>供应商采购商品查询（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_gyssp
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品采购汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "供应商采购商品查询"
        End Get
    End Property
    ''' <summary>
    ''' Totals are keyed by supplier name, which is also the first sort key.
    ''' </summary>
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "供应商名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"采购数量", "采购金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "商品名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"采购数量", "采购金额"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Uc_Gys1.Fill_Val(False, DTPrq1)
    End Sub
    ''' <summary>
    ''' Only forwards to Find_sp.
    ''' </summary>
    Public Sub Find_sp_mx()
        Find_sp()
    End Sub
    Protected Overrides Function Make_Sql() As String
        Dim w As String = ""
        If Uc_Gys1.GetBh <> "" Then w = " and kc.单位编号='" & Q(Uc_Gys1.GetBh) & "'"
        ' Rows are grouped by supplier and product plus colour and size, so one product bought in
        ' two sizes from the same supplier gives two rows; the 新商品信息 columns are in the group list
        ' because they are selected without aggregation.
        Return Kc_Sql("kc.单位名称 as 供应商名称,kc.商品编号,新商品信息.条形码,新商品信息.商品名称,kc.颜色,kc.尺码,新商品信息.单位,sum(kc.数量) as 采购数量,sum(kc.金额) as 采购金额", New String() {YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd}, w, "group by kc.单位名称,kc.商品编号,新商品信息.条形码,新商品信息.商品名称,kc.颜色,kc.尺码,新商品信息.单位 order by kc.单位名称,kc.商品编号")
    End Function

End Class
