Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>客户销售汇总表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_khxshzb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "客户销售汇总表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "客户名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"销售数量", "销售金额", "销售成本", "销售毛利"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "客户名称"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"销售数量", "销售金额", "销售毛利"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Uc_kh1.Fill_Val(False, DTPrq1)
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    ''' <summary>
    ''' Sums only the two wholesale document types for each customer. 销售毛利 is 成本金额-金额 on the stored
    ''' values. With stored 金额 -100 and 成本金额 -60 it is 40, the same as 销售金额 100 minus 销售成本 60. 客户编号
    ''' is selected so Look_Mx can read it from the current row.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        Dim w As String = ""
        If Uc_kh1.GetBh <> "" Then w = " and kc.单位编号='" & Q(Uc_kh1.GetBh) & "'"
        Return Kc_Sql("kc.单位编号 as 客户编号,kc.单位名称 as 客户名称,sum(kc.数量*-1) as 销售数量,sum(kc.金额*-1) as 销售金额,sum(kc.成本金额*-1) as 销售成本,sum(kc.成本金额-kc.金额) as 销售毛利", New String() {YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd}, w, "group by kc.单位编号,kc.单位名称 order by kc.单位编号")
    End Function
    Protected Overrides ReadOnly Property Has_Mx As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Opens a customer-by-product form for the current row. After Show it copies across the row's
    ''' 客户编号 from Cur_Val, this form's date range and its store. Find_sp_mx then queries with those
    ''' values. The detail form also counts retail Lsd documents, which this summary does not, so
    ''' its totals can be larger.
    ''' </summary>
    Protected Overrides Sub Look_Mx()
        Dim F As New frmreport_khsp
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Show()
        F.Uc_kh1.SetBh(Cur_Val("客户编号"))
        F.DTPrq1.Value = DTPrq1.Value : F.DTPrq2.Value = DTPrq2.Value
        F.cmbStoreName.Text = cmbStoreName.Text
        F.Find_sp_mx()
    End Sub

End Class
