Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>客户销售商品查询（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_khsp
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "客户销售商品查询"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "客户名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"销售数量", "销售金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "商品名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"销售数量", "销售金额"}
        End Get
    End Property
    ''' <summary>
    ''' Loads the customer picker. It then hides the warehouse combo and its label, so this report
    ''' offers no warehouse choice on screen.
    ''' </summary>
    Protected Overrides Sub Init_Filter()
        Uc_kh1.Fill_Val(False, DTPrq1)
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    ''' <summary>
    ''' Public entry point for frmreport_khxshzb.Look_Mx. It runs the query only after that form has
    ''' preset the customer, dates and store here.
    ''' </summary>
    Public Sub Find_sp_mx()
        Find_sp()
    End Sub
    ''' <summary>
    ''' An empty customer code leaves w empty, which covers all customers. Retail Lsd documents
    ''' count along with the two wholesale types. Stored quantity and amount are multiplied by -1,
    ''' so a movement of -3 pieces shows as 销售数量 3. Rows are grouped per customer, product, colour
    ''' and size.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        Dim w As String = ""
        If Uc_kh1.GetBh <> "" Then w = " and kc.单位编号='" & Q(Uc_kh1.GetBh) & "'"
        Return Kc_Sql("kc.单位名称 as 客户名称,kc.商品编号,新商品信息.条形码,新商品信息.商品名称,kc.颜色,kc.尺码,新商品信息.单位,sum(kc.数量*-1) as 销售数量,sum(kc.金额*-1) as 销售金额", New String() {YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd, YwDj_Type.Lsd}, w, "group by kc.单位名称,kc.商品编号,新商品信息.条形码,新商品信息.商品名称,kc.颜色,kc.尺码,新商品信息.单位 order by kc.单位名称,kc.商品编号")
    End Function

End Class
