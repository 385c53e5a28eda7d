Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>商品销售明细表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_spxsmxb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品销售汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "商品销售明细表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "单据编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"销售数量", "销售金额", "销售成本", "销售毛利"}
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
    ''' Starts as False, so the product filter panel's conditions are ignored until the property is
    ''' set.
    ''' </summary>
    Dim Find_SP_Window_FLag As Boolean = False
    ' 商品筛选条件面板：显示时它的条件参加统计
    Public Property Find_SP_Window_FLag_SetAndRet() As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            ' The setter changes the flag and the panel's visibility together, so selections left
            ' in a hidden panel do not reach the SQL.
            Find_SP_Window_FLag = value
            UC_find_windows_sp1.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Returns an empty string while the flag is off. Otherwise each condition starts with " and "
    ''' for appending to the where fragment. Get_SQLstr is given the current store and warehouse
    ''' text. Colour and size are matched only when filled in.
    ''' </summary>
    Private Function Sp_Where() As String
        Dim s As String = ""
        If Find_SP_Window_FLag Then
            Dim w As String = UC_find_windows_sp1.Get_SQLstr(cmbStoreName.Text, cmbck.Text)
            If w <> "" Then s &= " and " & w
            If UC_find_windows_sp1.Cmbys.Text <> "" Then s &= " and kc.颜色='" & Q(UC_find_windows_sp1.Cmbys.Text) & "'"
            If UC_find_windows_sp1.cmbcm.Text <> "" Then s &= " and kc.尺码='" & Q(UC_find_windows_sp1.cmbcm.Text) & "'"
        End If
        Return s
    End Function
    ''' <summary>
    ''' Fills the customer and supplier pickers and the product filter panel. Both the 工号 and 业务员
    ''' combos are filled from the same Fill_Yggh list.
    ''' </summary>
    Protected Overrides Sub Init_Filter()
        Uc_kh1.Fill_Val(False, DTPrq1)
        Uc_Gys1.Fill_Val(False, Nothing)
        Call Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        Fill_Yggh(cmbgh)
        Fill_Yggh(cmbywy)
    End Sub
    ''' <summary>
    ''' At least one business checkbox must be ticked; otherwise it returns an empty string after
    ''' the message.
    ''' </summary>
    Protected Overrides Function Make_Sql() As String
        If chkyw_ls.Checked = False And chkyw_pf.Checked = False Then MessageBox.Show("至少需要选择一种业务!", "提示") : Return ""
        Dim Yw As New List(Of String)
        If chkyw_ls.Checked Then Yw.Add(YwDj_Type.Lsd)
        If chkyw_pf.Checked Then Yw.Add(YwDj_Type.Pf_zsd) : Yw.Add(YwDj_Type.pf_cjtzd)
        Dim w As String = Sp_Where()
        If Uc_kh1.GetBh <> "" Then w &= " and kc.单位编号='" & Q(Uc_kh1.GetBh) & "'"
        ' Sales lines carry the customer in kc.单位编号, so the supplier filters by product instead.
        ' Only products with a wj进货单价 row for that supplier are kept.
        If Uc_Gys1.GetBh <> "" Then w &= " and kc.商品编号 in (select 商品编号 from wj进货单价 where 供应商编号='" & Q(Uc_Gys1.GetBh) & "')"
        If cmbgh.Text <> "" Then w &= " and kc.工号='" & Q(cmbgh.Text) & "'"
        If cmbywy.Text <> "" Then w &= " and kc.业务员='" & Q(cmbywy.Text) & "'"
        ' Gives detail per line, with quantity, amount and cost negated. 销售毛利 is 成本金额-金额 on stored
        ' values, so stored 金额 -100 and 成本金额 -60 give 40.
        Return Kc_Sql("kc.日期,kc.业务,kc.单据编号,kc.单位名称 as 客户名称,kc.商品编号,新商品信息.条形码,新商品信息.商品名称,kc.颜色,kc.尺码,新商品信息.类别,新商品信息.单位,kc.数量*-1 as 销售数量,kc.单价,kc.金额*-1 as 销售金额,kc.成本金额*-1 as 销售成本,(kc.成本金额-kc.金额) as 销售毛利,kc.仓库,kc.门店名称,kc.工号,kc.业务员", Yw.ToArray, w, "order by kc.日期,kc.单据编号")
    End Function

End Class
